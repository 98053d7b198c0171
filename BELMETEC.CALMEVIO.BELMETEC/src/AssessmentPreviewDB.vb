' Moves AssessmentPreview records between OLE DB databases and in-memory objects by running stored
' queries. The read methods bind an AssessmentID or a PropertyID and copy every non-null column of
' each result row into a new AssessmentPreview as a string. They return either one object or an
' AssessmentPreviewCollection. The write methods bind each property of a given AssessmentPreview
' as a command parameter and run an add or update query, sending empty strings for most properties
' that are Nothing and the current time for ModDate. Connections come from the "Local" or "Server"
' entry of DataAccess.ConnectionString or from TheDataBaseConnection, and no connection, command
' or reader is kept between calls.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.OleDb

#End Region

''' <summary>
''' Holds only Shared methods, so callers use it through the class name without creating an
''' instance. It inherits DataAccess, whose ConnectionString lookup supplies the "Local" and
''' "Server" connection strings used below.
''' </summary>
Public Class AssessmentPreviewDB : Inherits DataAccess

	'get a single item 
    Public Shared Function getAssessmentPreview(ByVal AssessmentID As String) As AssessmentPreview

        ' create a database connection
        Dim cn As New OleDbConnection()

        'get a local database connection
        cn = TheDataBaseConnection.getLocalDatabaseConnection()

        'set Command properties
        Dim cmd As New OleDbCommand("qryGetAssessmentPreview", cn)
        ' Reads one preview from the local database. The query name is run as a stored query, so
        ' CommandType must be StoredProcedure rather than Text.
        cmd.CommandType = CommandType.StoredProcedure

        'pass parameter into command
        Dim paramAssessmentID As New OleDbParameter()
        ' The OLE DB provider relies on the order in which parameters are added to match them to
        ' the query's parameters, so this single parameter fills the first slot of
        ' qryGetAssessmentPreview and its name serves as a label.
        paramAssessmentID.ParameterName = "AssessmentID"
        ' The ID is passed exactly as received, with no conversion or check. An ID that matches no
        ' row simply produces an empty result.
        paramAssessmentID.Value = AssessmentID
        cmd.Parameters.Add(paramAssessmentID)

        'fill DataReader with values
        Dim dr As OleDbDataReader = cmd.ExecuteReader()

        ' The object is created before reading, so every normal return gives the caller an
        ' AssessmentPreview. When no row matches the ID, the caller gets a new, unfilled object
        ' rather than Nothing and must tell the two cases apart by its fields.
        Dim item As New AssessmentPreview

        'read a single value
        If dr.Read() Then
			' Only the first row is read. If the query returned several rows for the same
			' AssessmentID, the rest are left unread and dropped when the reader closes.
			With item
				' Each column is tested with IsDBNull first because CType of a DBNull value to
				' String throws. A NULL column therefore leaves that property at the value a new
				' AssessmentPreview starts with.
				If Not IsDBNull(dr("AssessmentPreviewID")) Then .AssessmentPreviewID = CType(dr("AssessmentPreviewID"), String)
				If Not IsDBNull(dr("AssessmentID")) Then .AssessmentID = CType(dr("AssessmentID"), String)
				If Not IsDBNull(dr("InspectorName")) Then .InspectorName = CType(dr("InspectorName"), String)
				If Not IsDBNull(dr("InspectorPhone")) Then .InspectorPhone = CType(dr("InspectorPhone"), String)
				' Whatever its database type, every column is stored as its string form. A date or
				' number in this row reaches the object as text produced by the CType conversion.
				If Not IsDBNull(dr("InspectionDate")) Then .InspectionDate = CType(dr("InspectionDate"), String)
				If Not IsDBNull(dr("CauseOfDamage")) Then .CauseOfDamage = CType(dr("CauseOfDamage"), String)
				If Not IsDBNull(dr("PercentDamaged")) Then .PercentDamaged = CType(dr("PercentDamaged"), String)
				If Not IsDBNull(dr("DateOfDamage")) Then .DateOfDamage = CType(dr("DateOfDamage"), String)
				If Not IsDBNull(dr("FloodDepth")) Then .FloodDepth = CType(dr("FloodDepth"), String)
				If Not IsDBNull(dr("Duration")) Then .Duration = CType(dr("Duration"), String)
				If Not IsDBNull(dr("TaxValue")) Then .TaxValue = CType(dr("TaxValue"), String)
				If Not IsDBNull(dr("CommunityValue")) Then .CommunityValue = CType(dr("CommunityValue"), String)
				If Not IsDBNull(dr("ContractorValue")) Then .ContractorValue = CType(dr("ContractorValue"), String)
				If Not IsDBNull(dr("AppraisalValue")) Then .AppraisalValue = CType(dr("AppraisalValue"), String)
				If Not IsDBNull(dr("ComputedValue")) Then .ComputedValue = CType(dr("ComputedValue"), String)
				If Not IsDBNull(dr("ComputedDamage")) Then .ComputedDamage = CType(dr("ComputedDamage"), String)
				If Not IsDBNull(dr("PercentDamaged")) Then .PercentDamaged = CType(dr("PercentDamaged"), String)
				If Not IsDBNull(dr("ValueDetermination")) Then .ValueDetermination = CType(dr("ValueDetermination"), String)
				If Not IsDBNull(dr("CostDetermination")) Then .CostDetermination = CType(dr("CostDetermination"), String)
				If Not IsDBNull(dr("ModDate")) Then .ModDate = CType(dr("ModDate"), String)
				' Columns are looked up by name, so the column name used here must match the
				' query's output exactly. A name the reader does not have makes dr(...) throw
				' instead of returning DBNull.
				If Not IsDBNull(dr("RepairRecontstruction")) Then .RepairRecontstruction = CType(dr("RepairRecontstruction"), String)
				If Not IsDBNull(dr("ReplacementCost")) Then .ReplacementCost = CType(dr("ReplacementCost"), String)
			End With
        End If

        'close the reader
        dr.Close()

        'close the connection
        cn.Close()

        'finally, return the item
        Return item
    End Function

    ''' <summary>
    ''' Returns every preview for a property and chooses between two stored queries. The literal
    ''' "Both" selects the query that ignores structure type, and any other value selects the query
    ''' that filters on it.
    ''' </summary>
    Public Shared Function getAssessmentPreviewsForPropertyAndStructureType(ByVal PropertyID As String, ByVal StructureType As String) As AssessmentPreviewCollection
        'create a collection object to hold the AssessmentPreviews
        Dim colAssessmentPreviews As New AssessmentPreviewCollection

        ' create a database connection
        Dim cn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        ' Unlike getAssessmentPreviewsForProperty, this method builds its own connection from the
        ' "Local" connection string and opens it here, because ExecuteReader needs an open
        ' connection.
        cn.Open()

        ' create Command object
        Dim cmd
        ' Example: with StructureType "Both" the command gets one parameter, PropertyID. With any
        ' other value it gets two, PropertyID followed by StructureType. The choice is a plain
        ' string equality against "Both".
        If StructureType = "Both" Then
            ' cmd was declared without a type, so it holds an Object. The property and method
            ' calls on it are bound at run time rather than checked at compile time.
            cmd = New OleDbCommand("qryGetPreviousAssessments_PropertyID_AllStructurerTypes", cn)

            ' set Command object properties
            cmd.CommandType = CommandType.StoredProcedure

            'pass parameter into command
            Dim paramPropertyID As New OleDbParameter()
            ' Both branches add PropertyID first, so in either stored query PropertyID must be the
            ' first parameter.
            paramPropertyID.ParameterName = "PropertyID"
            paramPropertyID.Value = PropertyID
            cmd.Parameters.Add(paramPropertyID)
        Else
            cmd = New OleDbCommand("qryGetPreviousAssessments_PropertyID_StructurerType", cn)

            ' set Command object properties
            cmd.CommandType = CommandType.StoredProcedure

            'pass parameter into command
            Dim paramPropertyID As New OleDbParameter()
            paramPropertyID.ParameterName = "PropertyID"
            paramPropertyID.Value = PropertyID
            cmd.Parameters.Add(paramPropertyID)

            ' StructureType is added after PropertyID, so it must be the filtering query's second
            ' parameter. Swapping the two Add calls would bind each value to the other's slot.
            Dim paramStructureType As New OleDbParameter()
            paramStructureType.ParameterName = "StructureType"
            paramStructureType.Value = StructureType
            cmd.Parameters.Add(paramStructureType)
        End If

        'fill DataReader with values
        Dim dr As OleDbDataReader = Nothing
        ' The Finally block runs both on the normal return and on any exception from ExecuteReader
        ' or the read loop, so the reader and connection are closed either way. Closing an already
        ' closed reader or connection again there is allowed.
        Try
        dr = cmd.ExecuteReader()

        'read all values into Collection
        Dim item As AssessmentPreview
        ' Read advances one row per pass and returns False after the last one. Zero matching rows
        ' therefore give an empty collection, not Nothing.
        While dr.Read()
            ' A new object is made for each row so that nothing from an earlier row carries over.
            ' When a column is NULL, the property keeps the fresh object's starting value instead
            ' of the previous row's.
            item = New AssessmentPreview
			With item
				' The same IsDBNull guard and string conversion as in getAssessmentPreview applies
				' to every column of every row.
				If Not IsDBNull(dr("AssessmentPreviewID")) Then .AssessmentPreviewID = CType(dr("AssessmentPreviewID"), String)
				If Not IsDBNull(dr("AssessmentID")) Then .AssessmentID = CType(dr("AssessmentID"), String)
				If Not IsDBNull(dr("InspectorName")) Then .InspectorName = CType(dr("InspectorName"), String)
				If Not IsDBNull(dr("InspectorPhone")) Then .InspectorPhone = CType(dr("InspectorPhone"), String)
				If Not IsDBNull(dr("InspectionDate")) Then .InspectionDate = CType(dr("InspectionDate"), String)
				If Not IsDBNull(dr("CauseOfDamage")) Then .CauseOfDamage = CType(dr("CauseOfDamage"), String)
				If Not IsDBNull(dr("PercentDamaged")) Then .PercentDamaged = CType(dr("PercentDamaged"), String)
				If Not IsDBNull(dr("DateOfDamage")) Then .DateOfDamage = CType(dr("DateOfDamage"), String)
				If Not IsDBNull(dr("FloodDepth")) Then .FloodDepth = CType(dr("FloodDepth"), String)
				If Not IsDBNull(dr("Duration")) Then .Duration = CType(dr("Duration"), String)
				If Not IsDBNull(dr("TaxValue")) Then .TaxValue = CType(dr("TaxValue"), String)
				If Not IsDBNull(dr("CommunityValue")) Then .CommunityValue = CType(dr("CommunityValue"), String)
				If Not IsDBNull(dr("ContractorValue")) Then .ContractorValue = CType(dr("ContractorValue"), String)
				If Not IsDBNull(dr("AppraisalValue")) Then .AppraisalValue = CType(dr("AppraisalValue"), String)
				If Not IsDBNull(dr("ComputedValue")) Then .ComputedValue = CType(dr("ComputedValue"), String)
				If Not IsDBNull(dr("ComputedDamage")) Then .ComputedDamage = CType(dr("ComputedDamage"), String)
				If Not IsDBNull(dr("PercentDamaged")) Then .PercentDamaged = CType(dr("PercentDamaged"), String)
				If Not IsDBNull(dr("ValueDetermination")) Then .ValueDetermination = CType(dr("ValueDetermination"), String)
				If Not IsDBNull(dr("CostDetermination")) Then .CostDetermination = CType(dr("CostDetermination"), String)
				If Not IsDBNull(dr("ModDate")) Then .ModDate = CType(dr("ModDate"), String)
				If Not IsDBNull(dr("RepairRecontstruction")) Then .RepairRecontstruction = CType(dr("RepairRecontstruction"), String)
				If Not IsDBNull(dr("ReplacementCost")) Then .ReplacementCost = CType(dr("ReplacementCost"), String)
			End With
            ' Items are added in the order the query returns rows, so any sort order comes from
            ' the stored query itself.
            colAssessmentPreviews.add(item)
        End While
        ' The reader is closed before the connection it uses. The Finally block repeats both
        ' closes for the exception path.
        dr.Close()

        'close connection
        cmd.Connection.Close()
        cn.Close()

        'return the collection
        Return colAssessmentPreviews
        Finally
            ' dr is still Nothing when ExecuteReader itself threw, which is why it is checked
            ' before being closed.
            If Not dr Is Nothing Then dr.Close()
            cn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads the same fields as getAssessmentPreviewsForPropertyAndStructureType, using one query
    ''' and one parameter. The connection comes from
    ''' TheDataBaseConnection.getLocalDatabaseConnection instead of being built and opened here.
    ''' </summary>
    Public Shared Function getAssessmentPreviewsForProperty(ByVal PropertyID As String) As AssessmentPreviewCollection
        'create a collection object to hold the AssessmentPreviews
        Dim colAssessmentPreviews As New AssessmentPreviewCollection

        ' create a database connection
        Dim cn As New OleDbConnection()

        'open a local db connection
        cn = TheDataBaseConnection.getLocalDatabaseConnection()

        ' create Command object
        Dim cmd As New OleDbCommand("qryGetPreviousAssessments_PropertyID", cn)

        ' set Command object properties
        cmd.CommandType = CommandType.StoredProcedure

        'pass parameter into command
        Dim paramPropertyID As New OleDbParameter()
        ' PropertyID is the only parameter, so it takes the query's first and only slot.
        paramPropertyID.ParameterName = "PropertyID"
        paramPropertyID.Value = PropertyID
        cmd.Parameters.Add(paramPropertyID)

        'fill DataReader with values
        Dim dr As OleDbDataReader = Nothing
        Try
        ' ExecuteReader needs an open connection, and this method never calls Open. It therefore
        ' depends on the connection returned by getLocalDatabaseConnection already being open.
        dr = cmd.ExecuteReader()

        'read all values into Collection
        Dim item As AssessmentPreview
        ' Each row becomes one new AssessmentPreview, and no matching rows leave the collection
        ' empty.
        While dr.Read()
            item = New AssessmentPreview
			With item
				If Not IsDBNull(dr("AssessmentPreviewID")) Then .AssessmentPreviewID = CType(dr("AssessmentPreviewID"), String)
				If Not IsDBNull(dr("AssessmentID")) Then .AssessmentID = CType(dr("AssessmentID"), String)
				If Not IsDBNull(dr("InspectorName")) Then .InspectorName = CType(dr("InspectorName"), String)
				If Not IsDBNull(dr("InspectorPhone")) Then .InspectorPhone = CType(dr("InspectorPhone"), String)
				If Not IsDBNull(dr("InspectionDate")) Then .InspectionDate = CType(dr("InspectionDate"), String)
				If Not IsDBNull(dr("CauseOfDamage")) Then .CauseOfDamage = CType(dr("CauseOfDamage"), String)
				If Not IsDBNull(dr("PercentDamaged")) Then .PercentDamaged = CType(dr("PercentDamaged"), String)
				If Not IsDBNull(dr("DateOfDamage")) Then .DateOfDamage = CType(dr("DateOfDamage"), String)
				If Not IsDBNull(dr("FloodDepth")) Then .FloodDepth = CType(dr("FloodDepth"), String)
				If Not IsDBNull(dr("Duration")) Then .Duration = CType(dr("Duration"), String)
				If Not IsDBNull(dr("TaxValue")) Then .TaxValue = CType(dr("TaxValue"), String)
				If Not IsDBNull(dr("CommunityValue")) Then .CommunityValue = CType(dr("CommunityValue"), String)
				If Not IsDBNull(dr("ContractorValue")) Then .ContractorValue = CType(dr("ContractorValue"), String)
				If Not IsDBNull(dr("AppraisalValue")) Then .AppraisalValue = CType(dr("AppraisalValue"), String)
				If Not IsDBNull(dr("ComputedValue")) Then .ComputedValue = CType(dr("ComputedValue"), String)
				If Not IsDBNull(dr("ComputedDamage")) Then .ComputedDamage = CType(dr("ComputedDamage"), String)
				If Not IsDBNull(dr("PercentDamaged")) Then .PercentDamaged = CType(dr("PercentDamaged"), String)
				If Not IsDBNull(dr("ValueDetermination")) Then .ValueDetermination = CType(dr("ValueDetermination"), String)
				If Not IsDBNull(dr("CostDetermination")) Then .CostDetermination = CType(dr("CostDetermination"), String)
				If Not IsDBNull(dr("ModDate")) Then .ModDate = CType(dr("ModDate"), String)
				If Not IsDBNull(dr("RepairRecontstruction")) Then .RepairRecontstruction = CType(dr("RepairRecontstruction"), String)
				If Not IsDBNull(dr("ReplacementCost")) Then .ReplacementCost = CType(dr("ReplacementCost"), String)
			End With
            ' The collection order follows the row order of qryGetPreviousAssessments_PropertyID.
            colAssessmentPreviews.add(item)
        End While
        dr.Close()

        'close connection
        cn.Close()

        'return the collection
        Return colAssessmentPreviews
        Finally
            ' dr is Nothing here only when ExecuteReader threw before assigning it.
            If Not dr Is Nothing Then dr.Close()
            ' The connection is closed here even though this method did not open it, on the normal
            ' path and on the exception path alike.
            cn.Close()
        End Try

    End Function

    'adds an AssessmentPreview
    Public Shared Sub AddAssessmentPreview(ByVal item As AssessmentPreview)

        ' create a database connection
        Dim cn As OleDbConnection
        ' Inserts one row into the local database through qryAddAssessmentPreview, with a
        ' connection built from the "Local" string and opened here.
        cn = New OleDbConnection(DataAccess.ConnectionString("Local"))
        cn.Open()

        ' create Command object
        Dim cmd As New OleDbCommand("qryAddAssessmentPreview", cn)

        ' set Command object properties
        cmd.CommandType = CommandType.StoredProcedure

        ' create and pass parameters into command
        Dim paramAssessmentPreviewID As New OleDbParameter
        ' Parameters are added in a fixed order: AssessmentPreviewID, AssessmentID, InspectorName
        ' through CostDetermination, then ModDate, RepairRecontstruction and ReplacementCost.
        ' Because binding follows this order, it must match the query's parameter list, and
        ' addPreviousAssessmentToAssignment repeats the same order for the same query.
        paramAssessmentPreviewID.ParameterName = "AssessmentPreviewID"
        ' Both IDs are passed as they are, without the Nothing-to-empty-string substitution
        ' applied to the other fields. Whatever they hold, including Nothing, goes to the command
        ' unchanged.
        paramAssessmentPreviewID.Value = item.AssessmentPreviewID
        cmd.Parameters.Add(paramAssessmentPreviewID)

        Dim paramAssessmentID As New OleDbParameter
        paramAssessmentID.ParameterName = "AssessmentID"
        paramAssessmentID.Value = item.AssessmentID
        cmd.Parameters.Add(paramAssessmentID)

        Dim paramInspectorName As New OleDbParameter
        paramInspectorName.ParameterName = "InspectorName"
        paramInspectorName.Value = item.InspectorName
        ' In ADO.NET a parameter Value of Nothing means no value is given, which is not a database
        ' NULL. Replacing it with an empty string hands the query a value, so an unset
        ' InspectorName is stored as empty text.
        If paramInspectorName.Value Is Nothing Then paramInspectorName.Value = ""
        cmd.Parameters.Add(paramInspectorName)

        Dim paramInspectorPhone As New OleDbParameter
        paramInspectorPhone.ParameterName = "InspectorPhone"
        paramInspectorPhone.Value = item.InspectorPhone
        If paramInspectorPhone.Value Is Nothing Then paramInspectorPhone.Value = ""
        cmd.Parameters.Add(paramInspectorPhone)

        Dim paramInspectionDate As New OleDbParameter
        paramInspectionDate.ParameterName = "InspectionDate"
        paramInspectionDate.Value = item.InspectionDate
        ' InspectionDate is sent as the string held in the object. Any conversion to the column's
        ' own type is left to the provider and the database.
        If paramInspectionDate.Value Is Nothing Then paramInspectionDate.Value = ""
        cmd.Parameters.Add(paramInspectionDate)

        Dim paramCauseOfDamage As New OleDbParameter
        paramCauseOfDamage.ParameterName = "CauseOfDamage"
        paramCauseOfDamage.Value = item.CauseOfDamage
        If paramCauseOfDamage.Value Is Nothing Then paramCauseOfDamage.Value = ""
        cmd.Parameters.Add(paramCauseOfDamage)

        Dim paramDateOfDamage As New OleDbParameter
        paramDateOfDamage.ParameterName = "DateOfDamage"
        paramDateOfDamage.Value = item.DateOfDamage
        If paramDateOfDamage.Value Is Nothing Then paramDateOfDamage.Value = ""
        cmd.Parameters.Add(paramDateOfDamage)

        Dim paramFloodDepth As New OleDbParameter
        paramFloodDepth.ParameterName = "FloodDepth"
        paramFloodDepth.Value = item.FloodDepth
        If paramFloodDepth.Value Is Nothing Then paramFloodDepth.Value = ""
        cmd.Parameters.Add(paramFloodDepth)

        Dim paramDuration As New OleDbParameter
        paramDuration.ParameterName = "Duration"
        paramDuration.Value = item.Duration
        If paramDuration.Value Is Nothing Then paramDuration.Value = ""
        cmd.Parameters.Add(paramDuration)

        ' TaxValue and the other value fields are strings in the object and are passed as strings,
        ' so no numeric parsing or rounding happens in this method.
        Dim paramTaxValue As New OleDbParameter
        paramTaxValue.ParameterName = "TaxValue"
        paramTaxValue.Value = item.TaxValue
        If paramTaxValue.Value Is Nothing Then paramTaxValue.Value = ""
        cmd.Parameters.Add(paramTaxValue)

        Dim paramCommunityValue As New OleDbParameter
        paramCommunityValue.ParameterName = "CommunityValue"
        paramCommunityValue.Value = item.CommunityValue
        If paramCommunityValue.Value Is Nothing Then paramCommunityValue.Value = ""
        cmd.Parameters.Add(paramCommunityValue)

		Dim paramContractorValue As New OleDbParameter
        paramContractorValue.ParameterName = "ContractorValue"
        paramContractorValue.Value = item.ContractorValue
        If paramContractorValue.Value Is Nothing Then paramContractorValue.Value = ""
        cmd.Parameters.Add(paramContractorValue)

        Dim paramAppraisalValue As New OleDbParameter
        paramAppraisalValue.ParameterName = "AppraisalValue"
        paramAppraisalValue.Value = item.AppraisalValue
        If paramAppraisalValue.Value Is Nothing Then paramAppraisalValue.Value = ""
        cmd.Parameters.Add(paramAppraisalValue)

        Dim paramComputedValue As New OleDbParameter
        paramComputedValue.ParameterName = "ComputedValue"
        paramComputedValue.Value = item.ComputedValue
        If paramComputedValue.Value Is Nothing Then paramComputedValue.Value = ""
        cmd.Parameters.Add(paramComputedValue)

        Dim paramComputedDamage As New OleDbParameter
        paramComputedDamage.ParameterName = "ComputedDamage"
        paramComputedDamage.Value = item.ComputedDamage
        If paramComputedDamage.Value Is Nothing Then paramComputedDamage.Value = ""
        cmd.Parameters.Add(paramComputedDamage)

        ' PercentDamaged is added here, after ComputedDamage, although the read methods take it
        ' near CauseOfDamage. Only the order of these Add calls matters to the query, not the
        ' order of columns in the reads.
        Dim paramPercentDamaged As New OleDbParameter
        paramPercentDamaged.ParameterName = "PercentDamaged"
        paramPercentDamaged.Value = item.PercentDamaged
        If paramPercentDamaged.Value Is Nothing Then paramPercentDamaged.Value = ""
        cmd.Parameters.Add(paramPercentDamaged)

        Dim paramValueDetermination As New OleDbParameter
        paramValueDetermination.ParameterName = "ValueDetermination"
        paramValueDetermination.Value = item.ValueDetermination
        If paramValueDetermination.Value Is Nothing Then paramValueDetermination.Value = ""
        cmd.Parameters.Add(paramValueDetermination)

        Dim paramCostDetermination As New OleDbParameter
        paramCostDetermination.ParameterName = "CostDetermination"
        paramCostDetermination.Value = item.CostDetermination
        If paramCostDetermination.Value Is Nothing Then paramCostDetermination.Value = ""
        cmd.Parameters.Add(paramCostDetermination)

        Dim paramModDate As New OleDbParameter
        paramModDate.ParameterName = "ModDate"
        ' ModDate ignores item.ModDate and is always the time of this call. Date.Now.ToString
        ' formats it with the current culture's date and time pattern.
        paramModDate.Value = Date.Now.ToString()
        If paramModDate.Value Is Nothing Then paramModDate.Value = ""
        cmd.Parameters.Add(paramModDate)

        Dim paramRepairRecontstruction As New OleDbParameter
        paramRepairRecontstruction.ParameterName = "RepairRecontstruction"
        paramRepairRecontstruction.Value = item.RepairRecontstruction
        If paramRepairRecontstruction.Value Is Nothing Then paramRepairRecontstruction.Value = ""
        cmd.Parameters.Add(paramRepairRecontstruction)

        Dim paramReplacementCost As New OleDbParameter
        paramReplacementCost.ParameterName = "ReplacementCost"
        paramReplacementCost.Value = item.ReplacementCost
        If paramReplacementCost.Value Is Nothing Then paramReplacementCost.Value = ""
        cmd.Parameters.Add(paramReplacementCost)

        ' execute the Command
        Try
        ' The insert is run through ExecuteReader. The returned reader has no rows to read and is
        ' closed at once, and no count of affected rows is examined.
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Close()
        Finally
            ' The connection is closed in Finally, so it is released even if the query fails. Any
            ' exception still reaches the caller.
            cn.Close()
        End Try
    End Sub

    'updates an AssessmentPreview
    Public Shared Sub UpdateAssessmentPreview(ByVal item As AssessmentPreview)

        ' create a database connection
        Dim cn As OleDbConnection
        ' Updates the local row through qryUpdateAssessmentPreview with the same value fields as
        ' the add. AssessmentID is not passed, so an update cannot change it.
        cn = New OleDbConnection(DataAccess.ConnectionString("Local"))
        cn.Open()

        ' create Command object
        Dim cmd As New OleDbCommand("qryUpdateAssessmentPreview", cn)

        ' set Command object properties
        cmd.CommandType = CommandType.StoredProcedure

        ' create and pass parameters into command
        Dim paramInspectorName As New OleDbParameter
        ' Value parameters come first, in the same relative order as in AddAssessmentPreview, and
        ' the key follows them.
        paramInspectorName.ParameterName = "InspectorName"
        paramInspectorName.Value = item.InspectorName
        If paramInspectorName.Value Is Nothing Then paramInspectorName.Value = ""
        cmd.Parameters.Add(paramInspectorName)

        Dim paramInspectorPhone As New OleDbParameter
        paramInspectorPhone.ParameterName = "InspectorPhone"
        paramInspectorPhone.Value = item.InspectorPhone
        If paramInspectorPhone.Value Is Nothing Then paramInspectorPhone.Value = ""
        cmd.Parameters.Add(paramInspectorPhone)

        Dim paramInspectionDate As New OleDbParameter
        paramInspectionDate.ParameterName = "InspectionDate"
        paramInspectionDate.Value = item.InspectionDate
        If paramInspectionDate.Value Is Nothing Then paramInspectionDate.Value = ""
        cmd.Parameters.Add(paramInspectionDate)

        Dim paramCauseOfDamage As New OleDbParameter
        paramCauseOfDamage.ParameterName = "CauseOfDamage"
        paramCauseOfDamage.Value = item.CauseOfDamage
        If paramCauseOfDamage.Value Is Nothing Then paramCauseOfDamage.Value = ""
        cmd.Parameters.Add(paramCauseOfDamage)

        Dim paramDateOfDamage As New OleDbParameter
        paramDateOfDamage.ParameterName = "DateOfDamage"
        paramDateOfDamage.Value = item.DateOfDamage
        If paramDateOfDamage.Value Is Nothing Then paramDateOfDamage.Value = ""
        cmd.Parameters.Add(paramDateOfDamage)

        Dim paramFloodDepth As New OleDbParameter
        paramFloodDepth.ParameterName = "FloodDepth"
        paramFloodDepth.Value = item.FloodDepth
        If paramFloodDepth.Value Is Nothing Then paramFloodDepth.Value = ""
        cmd.Parameters.Add(paramFloodDepth)

        Dim paramDuration As New OleDbParameter
        paramDuration.ParameterName = "Duration"
        paramDuration.Value = item.Duration
        If paramDuration.Value Is Nothing Then paramDuration.Value = ""
        cmd.Parameters.Add(paramDuration)

        Dim paramTaxValue As New OleDbParameter
        paramTaxValue.ParameterName = "TaxValue"
        paramTaxValue.Value = item.TaxValue
        If paramTaxValue.Value Is Nothing Then paramTaxValue.Value = ""
        cmd.Parameters.Add(paramTaxValue)

        Dim paramCommunityValue As New OleDbParameter
        paramCommunityValue.ParameterName = "CommunityValue"
        paramCommunityValue.Value = item.CommunityValue
        If paramCommunityValue.Value Is Nothing Then paramCommunityValue.Value = ""
        cmd.Parameters.Add(paramCommunityValue)

		Dim paramContractorValue As New OleDbParameter
        paramContractorValue.ParameterName = "ContractorValue"
        paramContractorValue.Value = item.ContractorValue
        If paramContractorValue.Value Is Nothing Then paramContractorValue.Value = ""
        cmd.Parameters.Add(paramContractorValue)

        Dim paramAppraisalValue As New OleDbParameter
        paramAppraisalValue.ParameterName = "AppraisalValue"
        paramAppraisalValue.Value = item.AppraisalValue
        If paramAppraisalValue.Value Is Nothing Then paramAppraisalValue.Value = ""
        cmd.Parameters.Add(paramAppraisalValue)

        Dim paramComputedValue As New OleDbParameter
        paramComputedValue.ParameterName = "ComputedValue"
        paramComputedValue.Value = item.ComputedValue
        If paramComputedValue.Value Is Nothing Then paramComputedValue.Value = ""
        cmd.Parameters.Add(paramComputedValue)

        Dim paramComputedDamage As New OleDbParameter
        paramComputedDamage.ParameterName = "ComputedDamage"
        paramComputedDamage.Value = item.ComputedDamage
        If paramComputedDamage.Value Is Nothing Then paramComputedDamage.Value = ""
        cmd.Parameters.Add(paramComputedDamage)

        Dim paramPercentDamaged As New OleDbParameter
        paramPercentDamaged.ParameterName = "PercentDamaged"
        paramPercentDamaged.Value = item.PercentDamaged
        If paramPercentDamaged.Value Is Nothing Then paramPercentDamaged.Value = ""
        cmd.Parameters.Add(paramPercentDamaged)

        Dim paramValueDetermination As New OleDbParameter
        paramValueDetermination.ParameterName = "ValueDetermination"
        paramValueDetermination.Value = item.ValueDetermination
        If paramValueDetermination.Value Is Nothing Then paramValueDetermination.Value = ""
        cmd.Parameters.Add(paramValueDetermination)

		Dim paramCostDetermination As New OleDbParameter
        paramCostDetermination.ParameterName = "CostDetermination"
        paramCostDetermination.Value = item.CostDetermination
        If paramCostDetermination.Value Is Nothing Then paramCostDetermination.Value = ""
        cmd.Parameters.Add(paramCostDetermination)

        Dim paramModDate As New OleDbParameter
        paramModDate.ParameterName = "ModDate"
        ' As in the add, ModDate becomes the time of this update rather than any value carried by
        ' the item.
        paramModDate.Value = Date.Now.ToString()
        If paramModDate.Value Is Nothing Then paramModDate.Value = ""
        cmd.Parameters.Add(paramModDate)

        Dim paramRepairRecontstruction As New OleDbParameter
        paramRepairRecontstruction.ParameterName = "RepairRecontstruction"
        paramRepairRecontstruction.Value = item.RepairRecontstruction
        If paramRepairRecontstruction.Value Is Nothing Then paramRepairRecontstruction.Value = ""
        cmd.Parameters.Add(paramRepairRecontstruction)

        Dim paramReplacementCost As New OleDbParameter
        paramReplacementCost.ParameterName = "ReplacementCost"
        paramReplacementCost.Value = item.ReplacementCost
        If paramReplacementCost.Value Is Nothing Then paramReplacementCost.Value = ""
        cmd.Parameters.Add(paramReplacementCost)

        'pass parameter into command
        Dim paramAssessmentPreviewID As New OleDbParameter()
        ' AssessmentPreviewID is added after all the value parameters, so it must be the last
        ' parameter of qryUpdateAssessmentPreview. Moving this block earlier would bind the ID to
        ' a value field and every value to the wrong slot.
        paramAssessmentPreviewID.ParameterName = "AssessmentPreviewID"
        ' The key gets no empty-string substitution, so the item must already carry the ID of the
        ' row to change.
        paramAssessmentPreviewID.Value = item.AssessmentPreviewID
        cmd.Parameters.Add(paramAssessmentPreviewID)

        ' execute the Command
        Try
        ' As with the insert, the update runs through ExecuteReader and the reader is closed
        ' immediately. How many rows matched the ID is not examined.
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Close()
        Finally
            ' The Finally block closes the connection whether or not the update throws.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends an AssessmentPreview to the "Server" database using the same qryAddAssessmentPreview
    ''' query and the same parameter order as AddAssessmentPreview. A change to one parameter list
    ''' has to be made in both methods.
    ''' </summary>
    Public Shared Sub addPreviousAssessmentToAssignment(ByVal item As AssessmentPreview)
        '  get a Server database connection
        Dim cn As OleDbConnection

        ' The only difference from AddAssessmentPreview is the "Server" connection string, so the
        ' row is inserted into that database instead of the local one.
        cn = New OleDbConnection(DataAccess.ConnectionString("Server"))
        cn.Open()

        ' create Command object
        Dim cmd As New OleDbCommand("qryAddAssessmentPreview", cn)

        ' set Command object properties
        cmd.CommandType = CommandType.StoredProcedure

        ' create and pass parameters into command
        Dim paramAssessmentPreviewID As New OleDbParameter
        ' AssessmentPreviewID and AssessmentID keep the values the item already has, so the server
        ' row gets the same IDs as the source item.
        paramAssessmentPreviewID.ParameterName = "AssessmentPreviewID"
        paramAssessmentPreviewID.Value = item.AssessmentPreviewID
        cmd.Parameters.Add(paramAssessmentPreviewID)

        Dim paramAssessmentID As New OleDbParameter
        paramAssessmentID.ParameterName = "AssessmentID"
        paramAssessmentID.Value = item.AssessmentID
        cmd.Parameters.Add(paramAssessmentID)

        Dim paramInspectorName As New OleDbParameter
        paramInspectorName.ParameterName = "InspectorName"
        paramInspectorName.Value = item.InspectorName
        If paramInspectorName.Value Is Nothing Then paramInspectorName.Value = ""
        cmd.Parameters.Add(paramInspectorName)

        Dim paramInspectorPhone As New OleDbParameter
        paramInspectorPhone.ParameterName = "InspectorPhone"
        paramInspectorPhone.Value = item.InspectorPhone
        If paramInspectorPhone.Value Is Nothing Then paramInspectorPhone.Value = ""
        cmd.Parameters.Add(paramInspectorPhone)

        Dim paramInspectionDate As New OleDbParameter
        paramInspectionDate.ParameterName = "InspectionDate"
        paramInspectionDate.Value = item.InspectionDate
        If paramInspectionDate.Value Is Nothing Then paramInspectionDate.Value = ""
        cmd.Parameters.Add(paramInspectionDate)

        Dim paramCauseOfDamage As New OleDbParameter
        paramCauseOfDamage.ParameterName = "CauseOfDamage"
        paramCauseOfDamage.Value = item.CauseOfDamage
        If paramCauseOfDamage.Value Is Nothing Then paramCauseOfDamage.Value = ""
        cmd.Parameters.Add(paramCauseOfDamage)

        Dim paramDateOfDamage As New OleDbParameter
        paramDateOfDamage.ParameterName = "DateOfDamage"
        paramDateOfDamage.Value = item.DateOfDamage
        If paramDateOfDamage.Value Is Nothing Then paramDateOfDamage.Value = ""
        cmd.Parameters.Add(paramDateOfDamage)

        Dim paramFloodDepth As New OleDbParameter
        paramFloodDepth.ParameterName = "FloodDepth"
        paramFloodDepth.Value = item.FloodDepth
        If paramFloodDepth.Value Is Nothing Then paramFloodDepth.Value = ""
        cmd.Parameters.Add(paramFloodDepth)

        Dim paramDuration As New OleDbParameter
        paramDuration.ParameterName = "Duration"
        paramDuration.Value = item.Duration
        If paramDuration.Value Is Nothing Then paramDuration.Value = ""
        cmd.Parameters.Add(paramDuration)

        Dim paramTaxValue As New OleDbParameter
        paramTaxValue.ParameterName = "TaxValue"
        paramTaxValue.Value = item.TaxValue
        If paramTaxValue.Value Is Nothing Then paramTaxValue.Value = ""
        cmd.Parameters.Add(paramTaxValue)

        Dim paramCommunityValue As New OleDbParameter
        paramCommunityValue.ParameterName = "CommunityValue"
        paramCommunityValue.Value = item.CommunityValue
        If paramCommunityValue.Value Is Nothing Then paramCommunityValue.Value = ""
        cmd.Parameters.Add(paramCommunityValue)

		Dim paramContractorValue As New OleDbParameter
        paramContractorValue.ParameterName = "ContractorValue"
        paramContractorValue.Value = item.ContractorValue
        If paramContractorValue.Value Is Nothing Then paramContractorValue.Value = ""
        cmd.Parameters.Add(paramContractorValue)

        Dim paramAppraisalValue As New OleDbParameter
        paramAppraisalValue.ParameterName = "AppraisalValue"
        paramAppraisalValue.Value = item.AppraisalValue
        If paramAppraisalValue.Value Is Nothing Then paramAppraisalValue.Value = ""
        cmd.Parameters.Add(paramAppraisalValue)

        Dim paramComputedValue As New OleDbParameter
        paramComputedValue.ParameterName = "ComputedValue"
        paramComputedValue.Value = item.ComputedValue
        If paramComputedValue.Value Is Nothing Then paramComputedValue.Value = ""
        cmd.Parameters.Add(paramComputedValue)

        Dim paramComputedDamage As New OleDbParameter
        paramComputedDamage.ParameterName = "ComputedDamage"
        paramComputedDamage.Value = item.ComputedDamage
        If paramComputedDamage.Value Is Nothing Then paramComputedDamage.Value = ""
        cmd.Parameters.Add(paramComputedDamage)

        Dim paramPercentDamaged As New OleDbParameter
        paramPercentDamaged.ParameterName = "PercentDamaged"
        paramPercentDamaged.Value = item.PercentDamaged
        If paramPercentDamaged.Value Is Nothing Then paramPercentDamaged.Value = ""
        cmd.Parameters.Add(paramPercentDamaged)

        Dim paramValueDetermination As New OleDbParameter
        paramValueDetermination.ParameterName = "ValueDetermination"
        paramValueDetermination.Value = item.ValueDetermination
        If paramValueDetermination.Value Is Nothing Then paramValueDetermination.Value = ""
        cmd.Parameters.Add(paramValueDetermination)

		Dim paramCostDetermination As New OleDbParameter
        paramCostDetermination.ParameterName = "CostDetermination"
        paramCostDetermination.Value = item.CostDetermination
        If paramCostDetermination.Value Is Nothing Then paramCostDetermination.Value = ""
        cmd.Parameters.Add(paramCostDetermination)

        Dim paramModDate As New OleDbParameter
        paramModDate.ParameterName = "ModDate"
        ' The server copy's ModDate is the time of this call, not the ModDate read from the item.
        paramModDate.Value = Date.Now.ToString()
        If paramModDate.Value Is Nothing Then paramModDate.Value = ""
        cmd.Parameters.Add(paramModDate)

        Dim paramRepairRecontstruction As New OleDbParameter
        paramRepairRecontstruction.ParameterName = "RepairRecontstruction"
        paramRepairRecontstruction.Value = item.RepairRecontstruction
        If paramRepairRecontstruction.Value Is Nothing Then paramRepairRecontstruction.Value = ""
        cmd.Parameters.Add(paramRepairRecontstruction)

        Dim paramReplacementCost As New OleDbParameter
        paramReplacementCost.ParameterName = "ReplacementCost"
        paramReplacementCost.Value = item.ReplacementCost
        If paramReplacementCost.Value Is Nothing Then paramReplacementCost.Value = ""
        cmd.Parameters.Add(paramReplacementCost)

        ' execute the Command
        Try
        ' The reader returned by the insert is closed at once, before the connection is closed in
        ' Finally.
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        dr.Close()
        Finally
            ' Closing in Finally releases the server connection even when the insert throws.
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads one preview by AssessmentID from the "Server" database with the same query and column
    ''' handling as getAssessmentPreview. Here the work is wrapped in Try...Finally, so the reader
    ''' and connection are closed even if the query or a conversion throws.
    ''' </summary>
    Public Shared Function getAssessmentPreviewFromServer(ByVal AssessmentID As String) As AssessmentPreview

        ' create a database connection
        Dim cn As OleDbConnection

        cn = New OleDbConnection(DataAccess.ConnectionString("Server"))
        ' This connection is built from the "Server" string and opened here, so it does not depend
        ' on TheDataBaseConnection.
        cn.Open()

        'set Command properties
        Dim cmd As New OleDbCommand("qryGetAssessmentPreview", cn)
        cmd.CommandType = CommandType.StoredProcedure

        'pass parameter into command
        Dim paramAssessmentID As New OleDbParameter()
        ' As in getAssessmentPreview, this parameter is the only one and fills the query's first
        ' slot.
        paramAssessmentID.ParameterName = "AssessmentID"
        paramAssessmentID.Value = AssessmentID
        cmd.Parameters.Add(paramAssessmentID)

        'fill DataReader with values
        Dim dr As OleDbDataReader = Nothing
        Try
        dr = cmd.ExecuteReader()

        ' The object is created inside the Try. As in getAssessmentPreview, no matching row
        ' returns an unfilled object rather than Nothing.
        Dim item As New AssessmentPreview

        'read a single value
        If dr.Read() Then
			' Only the first returned row is copied, and any further rows for the same
			' AssessmentID are ignored.
			With item
				' Each guard skips NULL columns, which avoids the cast error CType raises for
				' DBNull.
				If Not IsDBNull(dr("AssessmentPreviewID")) Then .AssessmentPreviewID = CType(dr("AssessmentPreviewID"), String)
				If Not IsDBNull(dr("AssessmentID")) Then .AssessmentID = CType(dr("AssessmentID"), String)
				If Not IsDBNull(dr("InspectorName")) Then .InspectorName = CType(dr("InspectorName"), String)
				If Not IsDBNull(dr("InspectorPhone")) Then .InspectorPhone = CType(dr("InspectorPhone"), String)
				If Not IsDBNull(dr("InspectionDate")) Then .InspectionDate = CType(dr("InspectionDate"), String)
				If Not IsDBNull(dr("CauseOfDamage")) Then .CauseOfDamage = CType(dr("CauseOfDamage"), String)
				If Not IsDBNull(dr("PercentDamaged")) Then .PercentDamaged = CType(dr("PercentDamaged"), String)
				If Not IsDBNull(dr("DateOfDamage")) Then .DateOfDamage = CType(dr("DateOfDamage"), String)
				If Not IsDBNull(dr("FloodDepth")) Then .FloodDepth = CType(dr("FloodDepth"), String)
				If Not IsDBNull(dr("Duration")) Then .Duration = CType(dr("Duration"), String)
				If Not IsDBNull(dr("TaxValue")) Then .TaxValue = CType(dr("TaxValue"), String)
				If Not IsDBNull(dr("CommunityValue")) Then .CommunityValue = CType(dr("CommunityValue"), String)
				If Not IsDBNull(dr("ContractorValue")) Then .ContractorValue = CType(dr("ContractorValue"), String)
				If Not IsDBNull(dr("AppraisalValue")) Then .AppraisalValue = CType(dr("AppraisalValue"), String)
				If Not IsDBNull(dr("ComputedValue")) Then .ComputedValue = CType(dr("ComputedValue"), String)
				If Not IsDBNull(dr("ComputedDamage")) Then .ComputedDamage = CType(dr("ComputedDamage"), String)
				If Not IsDBNull(dr("PercentDamaged")) Then .PercentDamaged = CType(dr("PercentDamaged"), String)
				If Not IsDBNull(dr("ValueDetermination")) Then .ValueDetermination = CType(dr("ValueDetermination"), String)
				If Not IsDBNull(dr("CostDetermination")) Then .CostDetermination = CType(dr("CostDetermination"), String)
				If Not IsDBNull(dr("ModDate")) Then .ModDate = CType(dr("ModDate"), String)
				If Not IsDBNull(dr("RepairRecontstruction")) Then .RepairRecontstruction = CType(dr("RepairRecontstruction"), String)
				If Not IsDBNull(dr("ReplacementCost")) Then .ReplacementCost = CType(dr("ReplacementCost"), String)
			End With
        End If

        'close the reader
        dr.Close()

        'close the connection
        cn.Close()

        'finally, return the item
        Return item
        Finally
            ' dr is Nothing only when ExecuteReader failed. After a normal return it is already
            ' closed, and closing it again is allowed.
            If Not dr Is Nothing Then dr.Close()
            cn.Close()
        End Try
    End Function

End Class
