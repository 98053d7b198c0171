' Reads and writes assessment records in two OleDb databases, one reached through the "Local"
' connection string key and one through the "Server" key, by running saved Access-style queries as
' stored procedures. Apart from getAssessment, which takes its connection from a helper, each
' shared method opens its own connection, adds parameters in the query's order, runs one saved
' query and closes the connection in a Finally block, so no connection or reader is shared between
' calls. Readers copy each non-null column onto an Assessment and leave fields at their defaults
' where the column is null. Some readers also attach related data by calling lookups on other
' classes. A separate short recent list, ordered by ZOrder, has its own read, clear and add
' queries.
Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' All working members are Shared, so callers use them without creating an instance; the two
''' regions per database only group methods by which connection string key they pass.
''' </summary>
Public Class AssessmentDB
    Inherits DataAccess

    Public Sub New()
        MyBase.New()
    End Sub

#Region "Local"

    Public Shared Sub insertAssessment(ByVal theAssessment As Assessment)
        ' A fresh connection per call means nothing is held open between calls;
        ' ConnectionString("Local") selects the local database by its key.
        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Try

        ' OleDb fills query parameters by position, not by name, so the order of the Add calls
        ' below must match the order in which qryAddAssessment declares its parameters.
        Dim theCommand As New OleDbCommand("qryAddAssessment", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = theAssessment.AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        Dim p_DateOfLastModification As New OleDbParameter
        p_DateOfLastModification.ParameterName = "DateOfLastModification"
        ' The stamp is the moment of insertion, turned into text in the current culture's date
        ' format; any DateOfLastModification already on theAssessment is not used here.
        p_DateOfLastModification.Value = Date.Now.ToString
        theCommand.Parameters.Add(p_DateOfLastModification)

        Dim p_PropertyID As New OleDbParameter
        p_PropertyID.ParameterName = "PropertyID"
        p_PropertyID.Value = theAssessment.PropertyID
        theCommand.Parameters.Add(p_PropertyID)

        Dim p_IsComplete As New OleDbParameter
        p_IsComplete.ParameterName = "IsComplete"
        p_IsComplete.Value = theAssessment.IsComplete
        theCommand.Parameters.Add(p_IsComplete)

        ' ExecuteReader runs the action query; the reader is only needed for that side effect and
        ' is closed straight away because an insert returns no rows.
        Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
        theDataReader.Close()
        Finally
        ' Closing in Finally releases the connection whether or not the query throws; an exception
        ' still reaches the caller after the close.
        theConnection.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Removes an assessment record and then the photo files listed as its attachments. The
    ''' attachment list is read first, before the record is deleted, so the file paths are in hand
    ''' once the row is gone.
    ''' </summary>
    Public Shared Sub DeleteAssessment(ByVal AssessmentID As String)
        Dim theAttachments As PhotoOperationCollection
        theAttachments = PhotoOperation.getAttachments(AssessmentID)

        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Try

        ' The delete query takes only AssessmentID; whether related rows go with it is decided
        ' inside qryDeleteAssessment.
        Dim theCommand As New OleDbCommand("qryDeleteAssessment", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
        theDataReader.Close()
        Finally
        ' If the delete query throws, the exception leaves the method here after the close, so the
        ' file loop below never runs and the photos stay on disk.
        theConnection.Close()
        End Try

        'Delete the pictures with the file
        For Each thePO As PhotoOperation In theAttachments
            ' File.Delete does nothing for a path whose file is already gone, but it throws for a
            ' locked or read-only file; by then the record has already been deleted.
            File.Delete(thePO.Path)
        Next

    End Sub


    ''' <summary>
    ''' Overwrites the editable columns of one local assessment with the given values. Null strings
    ''' are sent as "" and a null LocalMultiplier or BaseCostPerSqFt is sent as 0, so the query
    ''' never receives Nothing. The modification stamp written is the current clock time as text,
    ''' not the DateOfLastModification argument.
    ''' </summary>
    Public Shared Sub updAssessment(ByVal AssessmentID As String, _
    ByVal PropertyID As String, ByVal DateOfAssessment As String, _
    ByVal LocalMultiplier As String, ByVal CommunityUse As String, _
    ByVal BaseCostPerSqFt As String, _
    ByVal DateOfLastModification As DateTime, ByVal DamageTypeID As Integer, _
    ByVal DepthOfFloodAboveFloor As String, ByVal DepthOfFlood As String, _
    ByVal DurationOfFlood As String, ByVal UnitMeasureOfTime As String, _
    ByVal OtherDamage As String, ByVal DateOfDamage As String, _
    ByVal IsComplete As Boolean, ByVal RepairRecon As String, _
    ByVal PreExistingImprovements As String)

        ' The connection is opened before any parameter is built; the Try further down guards only
        ' the execution of the query.
        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()

        Dim theCommand As New OleDbCommand("qryUpdAssessment", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        ' Parameters follow the order qryUpdAssessment declares them, with AssessmentID added
        ' last; because OleDb binds by position, inserting or moving one Add call shifts every
        ' value after it into the wrong column.
        Dim p_PropertyID As New OleDbParameter
        p_PropertyID.ParameterName = "PropertyID"
        p_PropertyID.Value = PropertyID
        theCommand.Parameters.Add(p_PropertyID)

        Dim p_DateOfAssessment As New OleDbParameter
        p_DateOfAssessment.ParameterName = "DateOfAssessment"
        p_DateOfAssessment.Value = DateOfAssessment
        ' Nothing is swapped for an empty string, so a missing date is stored as empty text rather
        ' than as no value.
        If p_DateOfAssessment.Value Is Nothing Then p_DateOfAssessment.Value = ""
        theCommand.Parameters.Add(p_DateOfAssessment)


        Dim p_LocalMultiplier As New OleDbParameter
        p_LocalMultiplier.ParameterName = "LocalMultiplier"
        p_LocalMultiplier.Value = LocalMultiplier
        ' LocalMultiplier arrives as a string, but a missing one is sent as the number 0; for
        ' example Nothing becomes 0 while "1.2" is passed on as the text "1.2" for the provider to
        ' convert to the column's type.
        If p_LocalMultiplier.Value Is Nothing Then p_LocalMultiplier.Value = 0
        theCommand.Parameters.Add(p_LocalMultiplier)

        Dim p_CommunityUse As New OleDbParameter
        p_CommunityUse.ParameterName = "CommunityUse"
        p_CommunityUse.Value = CommunityUse
        ' A missing CommunityUse is stored as empty text, the same fallback used for the other
        ' string columns.
        If p_CommunityUse.Value Is Nothing Then p_CommunityUse.Value = ""

        theCommand.Parameters.Add(p_CommunityUse)

        Dim p_BaseCostPerSqFt As New OleDbParameter
        p_BaseCostPerSqFt.ParameterName = "BaseCostPerSqFt"
        p_BaseCostPerSqFt.Value = BaseCostPerSqFt
        ' As with LocalMultiplier, a missing cost becomes 0 and a present one is sent as text for
        ' the provider to convert.
        If p_BaseCostPerSqFt.Value Is Nothing Then p_BaseCostPerSqFt.Value = 0

        theCommand.Parameters.Add(p_BaseCostPerSqFt)

        Dim p_DateOfLastModification As New OleDbParameter
        p_DateOfLastModification.ParameterName = "DateOfLastModification"
        ' Each update restamps the record with the current local time as culture-formatted text.
        p_DateOfLastModification.Value = Date.Now.ToString
        theCommand.Parameters.Add(p_DateOfLastModification)


        Dim p_DamageTypeID As New OleDbParameter
        p_DamageTypeID.ParameterName = "DamageTypeID"
        ' DamageTypeID is an Integer, so it is boxed as a number and the value 0 passed in by a
        ' caller is written as 0.
        p_DamageTypeID.Value = DamageTypeID
        If p_DamageTypeID.Value Is Nothing Then p_DamageTypeID.Value = 0
        theCommand.Parameters.Add(p_DamageTypeID)

        Dim p_DepthOfFloodAboveFloor As New OleDbParameter
        p_DepthOfFloodAboveFloor.ParameterName = "DepthOfFloodAboveFloor"
        p_DepthOfFloodAboveFloor.Value = DepthOfFloodAboveFloor
        If p_DepthOfFloodAboveFloor.Value Is Nothing Then p_DepthOfFloodAboveFloor.Value = ""
        theCommand.Parameters.Add(p_DepthOfFloodAboveFloor)


        Dim p_DepthOfFlood As New OleDbParameter
        p_DepthOfFlood.ParameterName = "DepthOfFlood"
        p_DepthOfFlood.Value = DepthOfFlood
        If p_DepthOfFlood.Value Is Nothing Then p_DepthOfFlood.Value = ""
        theCommand.Parameters.Add(p_DepthOfFlood)


        Dim p_DurationOfFlood As New OleDbParameter
        p_DurationOfFlood.ParameterName = "DurationOfFlood"
        p_DurationOfFlood.Value = DurationOfFlood
        If p_DurationOfFlood.Value Is Nothing Then p_DurationOfFlood.Value = ""
        theCommand.Parameters.Add(p_DurationOfFlood)

        Dim p_UnitMeasureOfTime As New OleDbParameter
        p_UnitMeasureOfTime.ParameterName = "UnitMeasureOfTime"
        p_UnitMeasureOfTime.Value = UnitMeasureOfTime
        If p_UnitMeasureOfTime.Value Is Nothing Then p_UnitMeasureOfTime.Value = ""
        theCommand.Parameters.Add(p_UnitMeasureOfTime)

        Dim p_OtherDamage As New OleDbParameter
        p_OtherDamage.ParameterName = "OtherDamage"
        p_OtherDamage.Value = OtherDamage
        If p_OtherDamage.Value Is Nothing Then p_OtherDamage.Value = ""
        theCommand.Parameters.Add(p_OtherDamage)

        Dim p_DateOfDamage As New OleDbParameter
        p_DateOfDamage.ParameterName = "DateOfDamage"
        p_DateOfDamage.Value = DateOfDamage
        If p_DateOfDamage.Value Is Nothing Then p_DateOfDamage.Value = ""
        theCommand.Parameters.Add(p_DateOfDamage)

        Dim p_IsComplete As New OleDbParameter
        p_IsComplete.ParameterName = "IsComplete"
        ' IsComplete is a Boolean and always has a value, so it needs no fallback.
        p_IsComplete.Value = IsComplete
        theCommand.Parameters.Add(p_IsComplete)

        Dim p_RepairRecon As New OleDbParameter
        p_RepairRecon.ParameterName = " RepairRecon"
        p_RepairRecon.Value = RepairRecon
        If p_RepairRecon.Value Is Nothing Then p_RepairRecon.Value = ""
        theCommand.Parameters.Add(p_RepairRecon)

        Dim p_PreExistingImprovements As New OleDbParameter
        p_PreExistingImprovements.ParameterName = "PreExistingImprovements"
        p_PreExistingImprovements.Value = PreExistingImprovements
        If p_PreExistingImprovements.Value Is Nothing Then p_PreExistingImprovements.Value = ""
        theCommand.Parameters.Add(p_PreExistingImprovements)

        ' AssessmentID is added last so it fills the query's final parameter, the one that picks
        ' which record is updated.
        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        Try
            ' Running the update through ExecuteReader and closing the reader at once, then the
            ' connection in Finally, leaves nothing open once the query has run or thrown.
            Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
            theDataReader.Close()
        Finally
            theConnection.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Writes one depreciation value for an assessment. Depreciation is added before AssessmentID
    ''' so the two values land in the query's parameters in declared order.
    ''' </summary>
    Public Shared Sub SetDepreciation(ByVal AssessmentID As String, ByVal Depreciation As Double)
        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Try

        Dim theCommand As New OleDbCommand("qrySetDepreciation", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_Depreciation As New OleDbParameter
        p_Depreciation.ParameterName = "Depreciation"
        p_Depreciation.Value = Depreciation
        theCommand.Parameters.Add(p_Depreciation)

        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        ' The reader from the update carries no rows and is closed right after the query runs.
        Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
        theDataReader.Close()
        Finally
        theConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads the short recent list. Each row fills only AssessmentID, StreetAddress and ZOrder on a
    ''' new Assessment, and the rows keep the order qryGetlastFiveAssessments returns; an empty
    ''' table gives an empty collection.
    ''' </summary>
    Public Shared Function getLastFive() As AssessmentCollection
        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Dim theDataReader As OleDbDataReader
        Try

        Dim theCommand As New OleDbCommand("qryGetlastFiveAssessments", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure


        Dim theAssessments As New AssessmentCollection
        Dim theAssessment As Assessment

        ' If ExecuteReader throws, theDataReader is never assigned, which is why the Finally
        ' checks it before closing.
        theDataReader = theCommand.ExecuteReader

        While theDataReader.Read
            theAssessment = New Assessment
            With theAssessment
                ' Each column is tested with IsDBNull first, because CType of a DBNull to String
                ' or Integer would throw; a null column leaves the field at its default.
                If Not IsDBNull(theDataReader.Item("AssessmentID")) Then
                    .AssessmentID = CType(theDataReader.Item("AssessmentID"), String)
                End If

                If Not IsDBNull(theDataReader.Item("StreetAddress")) Then
                    .StreetAddress = CType(theDataReader.Item("StreetAddress"), String)
                End If

                If Not IsDBNull(theDataReader.Item("ZOrder")) Then
                    ' ZOrder is read back as an Integer; it is the value saveLastFive stored for
                    ' this entry.
                    .ZOrder = CType(theDataReader.Item("ZOrder"), Integer)
                End If
            End With
            theAssessments.add(theAssessment)
        End While

        ' Returning inside Try is safe here because every Assessment has been filled before
        ' Finally closes the reader and the connection.
        Return theAssessments
        Finally
        ' The reader is closed before the connection, and only when it was created.
        If theDataReader IsNot Nothing Then theDataReader.Close()
        theConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Empties the recent list through a parameterless query. With saveLastFive a caller can
    ''' rewrite the list from scratch, but this class itself enforces no order between the two
    ''' calls.
    ''' </summary>
    Public Shared Sub deleteLastFive()
        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Try

        Dim theCommand As New OleDbCommand("qryDeletelastFiveAssessments", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
        theDataReader.Close()
        Finally
        theConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds one entry to the recent list. ZOrder is stored exactly as given and is what getLastFive
    ''' reads back, so callers decide each entry's position; nothing here caps the list at five
    ''' entries or rejects a duplicate AssessmentID.
    ''' </summary>
    Public Shared Sub saveLastFive(ByVal AssessmentID As String, _
    ByVal StreetAddress As String, ByVal ZOrder As Integer)

        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Try

        ' Parameters go in as AssessmentID, StreetAddress, ZOrder, matching the query's declared
        ' order; a null StreetAddress is passed on without a fallback.
        Dim theCommand As New OleDbCommand("qryAddToLastFive", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        Dim p_StreetAddress As New OleDbParameter
        p_StreetAddress.ParameterName = "StreetAddress"
        p_StreetAddress.Value = StreetAddress
        theCommand.Parameters.Add(p_StreetAddress)

        Dim p_ZOrder As New OleDbParameter
        p_ZOrder.ParameterName = "ZOrder"
        p_ZOrder.Value = ZOrder
        theCommand.Parameters.Add(p_ZOrder)

        Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
        theDataReader.Close()
        Finally
        theConnection.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Loads one full local assessment with its square-foot data. When no row matches, it returns
    ''' an Assessment whose fields are all at their defaults, so callers can tell that case apart by
    ''' AssessmentID being Nothing.
    ''' </summary>
    Public Shared Function getAssessment(ByVal AssessmentID As String) As Assessment
        Dim theConnection As New OleDbConnection()
        ' The connection comes from TheDataBaseConnection.getLocalDatabaseConnection; this method
        ' does not call Open itself but does close the connection in its Finally block.
        theConnection = TheDataBaseConnection.getLocalDatabaseConnection()
        Dim theCommand As New OleDbCommand("qryGetAssessment", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        Dim theDataReader As OleDbDataReader = Nothing
        Dim theAssessment As New Assessment
        Try
            ' The reader is declared as Nothing outside the Try so the Finally can tell whether
            ' ExecuteReader succeeded.
            theDataReader = theCommand.ExecuteReader

        ' Only the first row is read; any further rows the query returns for the same ID are
        ' ignored.
        If theDataReader.Read Then
            With theAssessment
                If Not IsDBNull(theDataReader.Item("AssessmentID")) Then
                    .AssessmentID = CType(theDataReader.Item("AssessmentID"), String)
                End If

                If Not IsDBNull(theDataReader.Item("PropertyID")) Then
                    .PropertyID = CType(theDataReader.Item("PropertyID"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfAssessment")) Then
                    .DateOfAssessment = CType(theDataReader.Item("DateOfAssessment"), String)
                End If

                If Not IsDBNull(theDataReader.Item("LocalMultiplier")) Then
                    .LocalMultiplier = CType(theDataReader.Item("LocalMultiplier"), String)
                End If

                If Not IsDBNull(theDataReader.Item("CommunityUse")) Then
                    .CommunityUse = CType(theDataReader.Item("CommunityUse"), String)
                End If

                If Not IsDBNull(theDataReader.Item("BaseCostPerSqFt")) Then
                    ' The column is named BaseCostPerSqFt while the property is BaseCostPerSF; the
                    ' CType to Double throws if the stored value cannot be converted to a number.
                    .BaseCostPerSF = CType(theDataReader.Item("BaseCostPerSqFt"), Double)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfLastModification")) Then
                    ' DateOfLastModification is read as a DateTime even though the update methods
                    ' write it as culture-formatted text, so the column's type decides how the
                    ' value comes back.
                    .DateOfLastModification = CType(theDataReader.Item("DateOfLastModification"), DateTime)
                End If

                If Not IsDBNull(theDataReader.Item("AssessmentDepreciation")) Then
                    ' AssessmentDepreciation is the column that SetDepreciation's query writes
                    ' through its Depreciation parameter.
                    .AssessmentDepreciation = CType(theDataReader.Item("AssessmentDepreciation"), Double)
                End If

                If Not IsDBNull(theDataReader.Item("DamageTypeID")) Then
                    .DamageTypeID = CType(theDataReader.Item("DamageTypeID"), Integer)
                End If

                If Not IsDBNull(theDataReader.Item("DepthOfFloodAboveFloor")) Then
                    .DepthOfFloodAboveFloor = CType(theDataReader.Item("DepthOfFloodAboveFloor"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DepthOfFlood")) Then
                    .DepthOfFlood = CType(theDataReader.Item("DepthOfFlood"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DurationOfFlood")) Then
                    .DurationOfFlood = CType(theDataReader.Item("DurationOfFlood"), String)
                End If

                If Not IsDBNull(theDataReader.Item("UnitMeasureOfTime")) Then
                    .UnitMeasureOfTime = CType(theDataReader.Item("UnitMeasureOfTime"), String)
                End If

                If Not IsDBNull(theDataReader.Item("OtherDamage")) Then
                    .OtherDamage = CType(theDataReader.Item("OtherDamage"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfDamage")) Then
                    .DateOfDamage = CType(theDataReader.Item("DateOfDamage"), String)
                End If

                If Not IsDBNull(theDataReader.Item("IsComplete")) Then
                    .IsComplete = CType(theDataReader.Item("IsComplete"), Boolean)
                End If

                If Not IsDBNull(theDataReader.Item("RepairRecon")) Then
                    .RepairRecon = CType(theDataReader.Item("RepairRecon"), String)
                End If

                If Not IsDBNull(theDataReader.Item("PreExistingImprovements")) Then
                    .PreExistingImprovements = CType(theDataReader.Item("PreExistingImprovements"), String)
                End If

                If Not IsDBNull(theDataReader.Item("IsPreview")) Then
                    ' IsPreview is the flag that SetIsPreview turns on.
                    .IsPreview = CType(theDataReader.Item("IsPreview"), Boolean)
                End If
            End With
        End If

        ' The square-foot lookup runs only when a row was found; with no row AssessmentID stays
        ' Nothing and the lookup is skipped. It runs while this reader and connection are still
        ' open.
        If theAssessment.AssessmentID IsNot Nothing Then
            theAssessment.TheSquareFoot = SquareFoot.getSquareFootForAssessment(theAssessment.AssessmentID, "Assessment")
        End If
        Finally
            ' The reader is closed before the connection, and both close even if the square-foot
            ' lookup throws.
            If theDataReader IsNot Nothing Then theDataReader.Close()
            theConnection.Close()
        End Try

        ' The Assessment is returned after Finally, so on an error in the query nothing is
        ' returned and the exception reaches the caller.
        Return theAssessment
    End Function

#End Region

#Region "Server"

    ''' <summary>
    ''' Same column mapping as getAssessment, but against the Server connection, which this method
    ''' opens itself. The square-foot lookup passes no connection key, so where that data comes from
    ''' depends on SquareFoot.getSquareFootForAssessment.
    ''' </summary>
    Public Shared Function getAssessmentFromServer(ByVal AssessmentID As String) As Assessment
        Dim theConnection As New OleDbConnection(ConnectionString("Server"))
        theConnection.Open()
        Dim theDataReader As OleDbDataReader
        Try
        Dim theCommand As New OleDbCommand("qryGetAssessment", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        ' theDataReader is declared without a value, so if ExecuteReader throws, the IsNot Nothing
        ' check in Finally skips closing it.
        theDataReader = theCommand.ExecuteReader

        Dim theAssessment As New Assessment

        ' As in the local read, only the first matching row is used, and a missing record gives an
        ' Assessment with default fields.
        If theDataReader.Read Then
            With theAssessment
                If Not IsDBNull(theDataReader.Item("AssessmentID")) Then
                    .AssessmentID = CType(theDataReader.Item("AssessmentID"), String)
                End If
                If Not IsDBNull(theDataReader.Item("PropertyID")) Then
                    .PropertyID = CType(theDataReader.Item("PropertyID"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfAssessment")) Then
                    .DateOfAssessment = CType(theDataReader.Item("DateOfAssessment"), String)
                End If

                If Not IsDBNull(theDataReader.Item("LocalMultiplier")) Then
                    .LocalMultiplier = CType(theDataReader.Item("LocalMultiplier"), String)
                End If

                If Not IsDBNull(theDataReader.Item("CommunityUse")) Then
                    .CommunityUse = CType(theDataReader.Item("CommunityUse"), String)
                End If

                If Not IsDBNull(theDataReader.Item("BaseCostPerSqFt")) Then
                    .BaseCostPerSF = CType(theDataReader.Item("BaseCostPerSqFt"), Double)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfLastModification")) Then
                    .DateOfLastModification = CType(theDataReader.Item("DateOfLastModification"), DateTime)
                End If

                If Not IsDBNull(theDataReader.Item("AssessmentDepreciation")) Then
                    .AssessmentDepreciation = CType(theDataReader.Item("AssessmentDepreciation"), Double)
                End If

                If Not IsDBNull(theDataReader.Item("DamageTypeID")) Then
                    .DamageTypeID = CType(theDataReader.Item("DamageTypeID"), Integer)
                End If

                If Not IsDBNull(theDataReader.Item("DepthOfFloodAboveFloor")) Then
                    .DepthOfFloodAboveFloor = CType(theDataReader.Item("DepthOfFloodAboveFloor"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DepthOfFlood")) Then
                    .DepthOfFlood = CType(theDataReader.Item("DepthOfFlood"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DurationOfFlood")) Then
                    .DurationOfFlood = CType(theDataReader.Item("DurationOfFlood"), String)
                End If

                If Not IsDBNull(theDataReader.Item("UnitMeasureOfTime")) Then
                    .UnitMeasureOfTime = CType(theDataReader.Item("UnitMeasureOfTime"), String)
                End If

                If Not IsDBNull(theDataReader.Item("OtherDamage")) Then
                    .OtherDamage = CType(theDataReader.Item("OtherDamage"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfDamage")) Then
                    .DateOfDamage = CType(theDataReader.Item("DateOfDamage"), String)
                End If

                If Not IsDBNull(theDataReader.Item("IsComplete")) Then
                    .IsComplete = CType(theDataReader.Item("IsComplete"), Boolean)
                End If

                If Not IsDBNull(theDataReader.Item("RepairRecon")) Then
                    .RepairRecon = CType(theDataReader.Item("RepairRecon"), String)
                End If

                If Not IsDBNull(theDataReader.Item("PreExistingImprovements")) Then
                    .PreExistingImprovements = CType(theDataReader.Item("PreExistingImprovements"), String)
                End If
                If Not IsDBNull(theDataReader.Item("IsPreview")) Then
                    .IsPreview = CType(theDataReader.Item("IsPreview"), Boolean)
                End If
            End With
        End If
        ' The square-foot data is attached only when the row supplied an AssessmentID.
        If theAssessment.AssessmentID IsNot Nothing Then
            theAssessment.TheSquareFoot = SquareFoot.getSquareFootForAssessment(theAssessment.AssessmentID, "Assessment")
        End If
        ' The value is returned from inside Try; Finally then closes the reader and the
        ' connection.
        Return theAssessment
        Finally
        If theDataReader IsNot Nothing Then theDataReader.Close()
        theConnection.Close()
        End Try

    End Function

#End Region

#Region "Local"

    ''' <summary>
    ''' Turns every row of qryGetAllAssessments into an Assessment with the same column mapping as
    ''' getAssessment, but attaches no square-foot or other related data.
    ''' </summary>
    Public Shared Function getAllAssessments() As AssessmentCollection
        Dim theAssessments As New AssessmentCollection

        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Dim theDataReader As OleDbDataReader
        Try

        Dim theCommand As New OleDbCommand("qryGetAllAssessments", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure


        Dim theAssessment As Assessment

        Dim theAssessmentCollection As New AssessmentCollection
        ' Rows are read one at a time and each gets a new Assessment, so no fields carry over from
        ' one row to the next.
        theDataReader = theCommand.ExecuteReader
        While theDataReader.Read
            theAssessment = New Assessment
            With theAssessment
                If Not IsDBNull(theDataReader.Item("AssessmentID")) Then
                    .AssessmentID = CType(theDataReader.Item("AssessmentID"), String)
                End If

                If Not IsDBNull(theDataReader.Item("PropertyID")) Then
                    .PropertyID = CType(theDataReader.Item("PropertyID"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfAssessment")) Then
                    .DateOfAssessment = CType(theDataReader.Item("DateOfAssessment"), String)
                End If

                If Not IsDBNull(theDataReader.Item("LocalMultiplier")) Then
                    .LocalMultiplier = CType(theDataReader.Item("LocalMultiplier"), String)
                End If

                If Not IsDBNull(theDataReader.Item("CommunityUse")) Then
                    .CommunityUse = CType(theDataReader.Item("CommunityUse"), String)
                End If

                If Not IsDBNull(theDataReader.Item("BaseCostPerSqFt")) Then
                    .BaseCostPerSF = CType(theDataReader.Item("BaseCostPerSqFt"), Double)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfLastModification")) Then
                    .DateOfLastModification = CType(theDataReader.Item("DateOfLastModification"), DateTime)
                End If

                If Not IsDBNull(theDataReader.Item("AssessmentDepreciation")) Then
                    .AssessmentDepreciation = CType(theDataReader.Item("AssessmentDepreciation"), Double)
                End If

                If Not IsDBNull(theDataReader.Item("DamageTypeID")) Then
                    .DamageTypeID = CType(theDataReader.Item("DamageTypeID"), Integer)
                End If

                If Not IsDBNull(theDataReader.Item("DepthOfFloodAboveFloor")) Then
                    .DepthOfFloodAboveFloor = CType(theDataReader.Item("DepthOfFloodAboveFloor"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DepthOfFlood")) Then
                    .DepthOfFlood = CType(theDataReader.Item("DepthOfFlood"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DurationOfFlood")) Then
                    .DurationOfFlood = CType(theDataReader.Item("DurationOfFlood"), String)
                End If

                If Not IsDBNull(theDataReader.Item("UnitMeasureOfTime")) Then
                    .UnitMeasureOfTime = CType(theDataReader.Item("UnitMeasureOfTime"), String)
                End If

                If Not IsDBNull(theDataReader.Item("OtherDamage")) Then
                    .OtherDamage = CType(theDataReader.Item("OtherDamage"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfDamage")) Then
                    .DateOfDamage = CType(theDataReader.Item("DateOfDamage"), String)
                End If

                If Not IsDBNull(theDataReader.Item("IsComplete")) Then
                    .IsComplete = CType(theDataReader.Item("IsComplete"), Boolean)
                End If

                If Not IsDBNull(theDataReader.Item("RepairRecon")) Then
                    .RepairRecon = CType(theDataReader.Item("RepairRecon"), String)
                End If

                If Not IsDBNull(theDataReader.Item("PreExistingImprovements")) Then
                    .PreExistingImprovements = CType(theDataReader.Item("PreExistingImprovements"), String)
                End If
                If Not IsDBNull(theDataReader.Item("IsPreview")) Then
                    .IsPreview = CType(theDataReader.Item("IsPreview"), Boolean)
                End If
            End With
            ' Rows are added in the order the query returns them.
            theAssessments.add(theAssessment)
        End While

        Finally
        If theDataReader IsNot Nothing Then theDataReader.Close()
        theConnection.Close()
        End Try

        ' Returned after Finally, so an empty table yields an empty collection, while a query
        ' error leaves the method with the exception and no collection.
        Return theAssessments
    End Function
#End Region

    ''' <summary>
    ''' Lists local assessments filtered by theType. The string is passed unchanged to
    ''' qryGetAllAssessmentsByStructureType, so how it is matched (exact, partial, case) is up to
    ''' that query; the mapping matches getAllAssessments.
    ''' </summary>
    Public Shared Function getAllAssessmentsByStructureType(ByVal theType As String) As AssessmentCollection
        Dim theAssessments As New AssessmentCollection

        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Dim theDataReader As OleDbDataReader
        Try

        Dim theCommand As New OleDbCommand("qryGetAllAssessmentsByStructureType", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_theType As New OleDbParameter

        ' The value goes into the query's only parameter, so the name given here does not affect
        ' binding.
        p_theType.ParameterName = "theType"
        p_theType.Value = theType
        theCommand.Parameters.Add(p_theType)

        Dim theAssessment As Assessment

        theDataReader = theCommand.ExecuteReader
        While theDataReader.Read
            theAssessment = New Assessment
            With theAssessment
                If Not IsDBNull(theDataReader.Item("AssessmentID")) Then
                    .AssessmentID = CType(theDataReader.Item("AssessmentID"), String)
                End If

                If Not IsDBNull(theDataReader.Item("PropertyID")) Then
                    .PropertyID = CType(theDataReader.Item("PropertyID"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfAssessment")) Then
                    .DateOfAssessment = CType(theDataReader.Item("DateOfAssessment"), String)
                End If

                If Not IsDBNull(theDataReader.Item("LocalMultiplier")) Then
                    .LocalMultiplier = CType(theDataReader.Item("LocalMultiplier"), String)
                End If

                If Not IsDBNull(theDataReader.Item("CommunityUse")) Then
                    .CommunityUse = CType(theDataReader.Item("CommunityUse"), String)
                End If

                If Not IsDBNull(theDataReader.Item("BaseCostPerSqFt")) Then
                    .BaseCostPerSF = CType(theDataReader.Item("BaseCostPerSqFt"), Double)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfLastModification")) Then
                    .DateOfLastModification = CType(theDataReader.Item("DateOfLastModification"), DateTime)
                End If

                If Not IsDBNull(theDataReader.Item("AssessmentDepreciation")) Then
                    .AssessmentDepreciation = CType(theDataReader.Item("AssessmentDepreciation"), Double)
                End If

                If Not IsDBNull(theDataReader.Item("DamageTypeID")) Then
                    .DamageTypeID = CType(theDataReader.Item("DamageTypeID"), Integer)
                End If

                If Not IsDBNull(theDataReader.Item("DepthOfFloodAboveFloor")) Then
                    .DepthOfFloodAboveFloor = CType(theDataReader.Item("DepthOfFloodAboveFloor"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DepthOfFlood")) Then
                    .DepthOfFlood = CType(theDataReader.Item("DepthOfFlood"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DurationOfFlood")) Then
                    .DurationOfFlood = CType(theDataReader.Item("DurationOfFlood"), String)
                End If

                If Not IsDBNull(theDataReader.Item("UnitMeasureOfTime")) Then
                    .UnitMeasureOfTime = CType(theDataReader.Item("UnitMeasureOfTime"), String)
                End If

                If Not IsDBNull(theDataReader.Item("OtherDamage")) Then
                    .OtherDamage = CType(theDataReader.Item("OtherDamage"), String)
                End If

                If Not IsDBNull(theDataReader.Item("DateOfDamage")) Then
                    .DateOfDamage = CType(theDataReader.Item("DateOfDamage"), String)
                End If

                If Not IsDBNull(theDataReader.Item("IsComplete")) Then
                    .IsComplete = CType(theDataReader.Item("IsComplete"), Boolean)
                End If

                If Not IsDBNull(theDataReader.Item("RepairRecon")) Then
                    .RepairRecon = CType(theDataReader.Item("RepairRecon"), String)
                End If

                If Not IsDBNull(theDataReader.Item("PreExistingImprovements")) Then
                    .PreExistingImprovements = CType(theDataReader.Item("PreExistingImprovements"), String)
                End If
                If Not IsDBNull(theDataReader.Item("IsPreview")) Then
                    .IsPreview = CType(theDataReader.Item("IsPreview"), Boolean)
                End If
            End With
            theAssessments.add(theAssessment)
        End While

        Finally
        If theDataReader IsNot Nothing Then theDataReader.Close()
        theConnection.Close()
        End Try

        Return theAssessments
    End Function

    ''' <summary>
    ''' Lists one property's local assessments, taking only PropertyID, AssessmentID,
    ''' DateOfAssessment and IsPreview from each row and then filling six related objects through
    ''' separate lookups. For n rows that is 6n further calls, all made while this reader and
    ''' connection stay open.
    ''' </summary>
    Public Shared Function getAllAssessmentsForProperty(ByVal PropertyID As String) As AssessmentCollection
        Dim theAssessments As New AssessmentCollection

        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Dim theDataReader As OleDbDataReader
        Try

        Dim theCommand As New OleDbCommand("qryGetAllAssessmentsForProperty", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_PropertyID As New OleDbParameter

        p_PropertyID.ParameterName = "PropertyID"
        p_PropertyID.Value = PropertyID
        theCommand.Parameters.Add(p_PropertyID)

        Dim theAssessment As Assessment

        theDataReader = theCommand.ExecuteReader
        While theDataReader.Read
            theAssessment = New Assessment
            With theAssessment
                ' PropertyID is read before AssessmentID here; the order of reads makes no
                ' difference because each column is looked up by name.
                If Not IsDBNull(theDataReader.Item("PropertyID")) Then
                    .PropertyID = CType(theDataReader.Item("PropertyID"), String)
                End If
                If Not IsDBNull(theDataReader.Item("AssessmentID")) Then
                    .AssessmentID = CType(theDataReader.Item("AssessmentID"), String)
                End If
                If Not IsDBNull(theDataReader.Item("DateOfAssessment")) Then
                    .DateOfAssessment = CType(theDataReader.Item("DateOfAssessment"), String)
                End If
                If Not IsDBNull(theDataReader.Item("IsPreview")) Then
                    .IsPreview = CType(theDataReader.Item("IsPreview"), Boolean)
                End If
                ' If the row's AssessmentID was null, these lookups receive Nothing, and what they
                ' return then depends on those methods.
                .TheAssessmentPreview = AssessmentPreviewDB.getAssessmentPreview(.AssessmentID)
                .TheAdditionalAdjustments = AdditionalAdjustments.getAdditionalAdjustments(.AssessmentID)
                .TheDepreciation = Depreciation.getDepreciation_AssessmentID(.AssessmentID)
                .TheInspector = Inspector.getInspector_AssessmentID(.AssessmentID)
                .TheOutputSummary = OutputSummary.getOutputSummary_AssessmentID(.AssessmentID)
                ' The square-foot lookup uses the same "Assessment" argument as getAssessment.
                .TheSquareFoot = SquareFoot.getSquareFootForAssessment(.AssessmentID, "Assessment")
            End With
            theAssessments.add(theAssessment)
        End While

        Finally
        If theDataReader IsNot Nothing Then theDataReader.Close()
        theConnection.Close()
        End Try

        ' An unknown PropertyID or a property with no assessments gives an empty collection.
        Return theAssessments
    End Function

    ''' <summary>
    ''' Tells whether qryGetAssessment on the server returns any row for the ID. The parameter is
    ''' named theAssessmentID rather than AssessmentID, which does not change the result because
    ''' OleDb fills the query's single parameter by position.
    ''' </summary>
    Public Shared Function CheckForAssessmentOnServer(ByVal theAssessmentID As String) As Boolean
        Dim theConnection As New OleDbConnection(ConnectionString("Server"))
        theConnection.Open()
        Dim theDataReader As OleDbDataReader
        Try

        Dim theCommand As New OleDbCommand("qryGetAssessment", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_theAssessmentID As New OleDbParameter
        p_theAssessmentID.ParameterName = "theAssessmentID"
        p_theAssessmentID.Value = theAssessmentID
        theCommand.Parameters.Add(p_theAssessmentID)
        theDataReader = theCommand.ExecuteReader

        ' HasRows is evaluated before Finally closes the reader, so the returned value is already
        ' fixed; no row is actually read.
        Return theDataReader.HasRows
        Finally
        If theDataReader IsNot Nothing Then theDataReader.Close()
        theConnection.Close()
        End Try

    End Function


#Region "Server"
    ''' <summary>
    ''' Creates the server copy with the same four values as insertAssessment, but the stamp is
    ''' theAssessment.DateOfLastModification passed as a DateTime, so the server row keeps the time
    ''' held on the object instead of the moment of upload.
    ''' </summary>
    Public Shared Sub insertAssessmentServer(ByVal theAssessment As Assessment)
        Dim theConnection As New OleDbConnection(ConnectionString("Server"))
        theConnection.Open()
        Try

        Dim theCommand As New OleDbCommand("qryAddAssessment", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = theAssessment.AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        Dim p_DateOfLastModification As New OleDbParameter
        p_DateOfLastModification.ParameterName = "DateOfLastModification"
        ' This is the one insert that does not stamp the current time; the server record gets
        ' whatever modification time the caller set.
        p_DateOfLastModification.Value = theAssessment.DateOfLastModification
        theCommand.Parameters.Add(p_DateOfLastModification)

        Dim p_PropertyID As New OleDbParameter
        p_PropertyID.ParameterName = "PropertyID"
        p_PropertyID.Value = theAssessment.PropertyID
        theCommand.Parameters.Add(p_PropertyID)

        Dim p_IsComplete As New OleDbParameter
        p_IsComplete.ParameterName = "IsComplete"
        p_IsComplete.Value = theAssessment.IsComplete
        theCommand.Parameters.Add(p_IsComplete)

        Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
        theDataReader.Close()
        Finally
        theConnection.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Server counterpart of getAllAssessmentsForProperty. It fills only PropertyID, AssessmentID
    ''' and DateOfAssessment from each row and attaches just the preview, so IsPreview and the other
    ''' related objects stay at their defaults.
    ''' </summary>
    Public Shared Function getAllAssessmentsForPropertyFromServer(ByVal PropertyID As String) As AssessmentCollection
        Dim theAssessments As New AssessmentCollection

        Dim theConnection As New OleDbConnection(ConnectionString("Server"))
        theConnection.Open()
        Dim theDataReader As OleDbDataReader
        Try

        Dim theCommand As New OleDbCommand("qryGetAllAssessmentsForProperty", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_PropertyID As New OleDbParameter

        p_PropertyID.ParameterName = "PropertyID"
        p_PropertyID.Value = PropertyID
        theCommand.Parameters.Add(p_PropertyID)

        Dim theAssessment As Assessment

        Dim theAssessmentCollection As New AssessmentCollection
        theDataReader = theCommand.ExecuteReader
        While theDataReader.Read
            theAssessment = New Assessment
            With theAssessment
                If Not IsDBNull(theDataReader.Item("PropertyID")) Then
                    .PropertyID = CType(theDataReader.Item("PropertyID"), String)
                End If
                If Not IsDBNull(theDataReader.Item("AssessmentID")) Then
                    .AssessmentID = CType(theDataReader.Item("AssessmentID"), String)
                End If
                If Not IsDBNull(theDataReader.Item("DateOfAssessment")) Then
                    .DateOfAssessment = CType(theDataReader.Item("DateOfAssessment"), String)
                End If
                ' The preview lookup passes no connection key, so which database supplies it
                ' depends on AssessmentPreviewDB.getAssessmentPreview.
                .TheAssessmentPreview = AssessmentPreviewDB.getAssessmentPreview(.AssessmentID)
            End With
            theAssessments.add(theAssessment)
        End While

        Finally
        If theDataReader IsNot Nothing Then theDataReader.Close()
        theConnection.Close()
        End Try

        ' Returned after Finally; an empty server result gives an empty collection.
        Return theAssessments
    End Function
#End Region


#Region "local"
    ''' <summary>
    ''' Always sends True for IsTrue, so this method can only mark a local assessment as a preview,
    ''' never clear the mark; IsTrue is added before AssessmentID to follow the query's parameter
    ''' order.
    ''' </summary>
    Public Shared Sub SetIsPreview(ByVal AssessmentID As String)
        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Try

        Dim theCommand As New OleDbCommand("qrySetIsPreview", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure
        Dim p_IsTrue As New OleDbParameter
        p_IsTrue.ParameterName = "IsTrue"
        p_IsTrue.Value = True
        theCommand.Parameters.Add(p_IsTrue)
        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)
        Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
        theDataReader.Close()
        Finally
        theConnection.Close()
        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Same parameters, null fallbacks and parameter order as updAssessment, sent to
    ''' qryUpdAssessment on the Server connection. Here the whole parameter setup sits inside Try,
    ''' so the connection is closed even if building a parameter throws.
    ''' </summary>
    Public Shared Sub updAssessmentServer(ByVal AssessmentID As String, _
    ByVal PropertyID As String, ByVal DateOfAssessment As String, _
    ByVal LocalMultiplier As String, ByVal CommunityUse As String, _
    ByVal BaseCostPerSqFt As String, _
    ByVal DateOfLastModification As DateTime, ByVal DamageTypeID As Integer, _
    ByVal DepthOfFloodAboveFloor As String, ByVal DepthOfFlood As String, _
    ByVal DurationOfFlood As String, ByVal UnitMeasureOfTime As String, _
    ByVal OtherDamage As String, ByVal DateOfDamage As String, _
    ByVal IsComplete As Boolean, ByVal RepairRecon As String, _
    ByVal PreExistingImprovements As String)

        Dim theConnection As New OleDbConnection(ConnectionString("Server"))
        theConnection.Open()
        Try

        Dim theCommand As New OleDbCommand("qryUpdAssessment", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure

        Dim p_PropertyID As New OleDbParameter
        p_PropertyID.ParameterName = "PropertyID"
        p_PropertyID.Value = PropertyID
        theCommand.Parameters.Add(p_PropertyID)

        Dim p_DateOfAssessment As New OleDbParameter
        p_DateOfAssessment.ParameterName = "DateOfAssessment"
        p_DateOfAssessment.Value = DateOfAssessment
        If p_DateOfAssessment.Value Is Nothing Then p_DateOfAssessment.Value = ""
        theCommand.Parameters.Add(p_DateOfAssessment)


        Dim p_LocalMultiplier As New OleDbParameter
        p_LocalMultiplier.ParameterName = "LocalMultiplier"
        p_LocalMultiplier.Value = LocalMultiplier
        ' A missing LocalMultiplier becomes 0, exactly as in the local update.
        If p_LocalMultiplier.Value Is Nothing Then p_LocalMultiplier.Value = 0
        theCommand.Parameters.Add(p_LocalMultiplier)

        Dim p_CommunityUse As New OleDbParameter
        p_CommunityUse.ParameterName = "CommunityUse"
        p_CommunityUse.Value = CommunityUse
        If p_CommunityUse.Value Is Nothing Then p_CommunityUse.Value = ""

        theCommand.Parameters.Add(p_CommunityUse)

        Dim p_BaseCostPerSqFt As New OleDbParameter
        p_BaseCostPerSqFt.ParameterName = "BaseCostPerSqFt"
        p_BaseCostPerSqFt.Value = BaseCostPerSqFt
        If p_BaseCostPerSqFt.Value Is Nothing Then p_BaseCostPerSqFt.Value = 0

        theCommand.Parameters.Add(p_BaseCostPerSqFt)

        Dim p_DateOfLastModification As New OleDbParameter
        p_DateOfLastModification.ParameterName = "DateOfLastModification"
        ' The server row is restamped with the current local time as text, not with the
        ' DateOfLastModification argument, so it can differ from the time on the local copy.
        p_DateOfLastModification.Value = Date.Now.ToString
        theCommand.Parameters.Add(p_DateOfLastModification)


        Dim p_DamageTypeID As New OleDbParameter
        p_DamageTypeID.ParameterName = "DamageTypeID"
        p_DamageTypeID.Value = DamageTypeID
        If p_DamageTypeID.Value Is Nothing Then p_DamageTypeID.Value = 0
        theCommand.Parameters.Add(p_DamageTypeID)

        Dim p_DepthOfFloodAboveFloor As New OleDbParameter
        p_DepthOfFloodAboveFloor.ParameterName = "DepthOfFloodAboveFloor"
        p_DepthOfFloodAboveFloor.Value = DepthOfFloodAboveFloor
        If p_DepthOfFloodAboveFloor.Value Is Nothing Then p_DepthOfFloodAboveFloor.Value = ""
        theCommand.Parameters.Add(p_DepthOfFloodAboveFloor)


        Dim p_DepthOfFlood As New OleDbParameter
        p_DepthOfFlood.ParameterName = "DepthOfFlood"
        p_DepthOfFlood.Value = DepthOfFlood
        If p_DepthOfFlood.Value Is Nothing Then p_DepthOfFlood.Value = ""
        theCommand.Parameters.Add(p_DepthOfFlood)


        Dim p_DurationOfFlood As New OleDbParameter
        p_DurationOfFlood.ParameterName = "DurationOfFlood"
        p_DurationOfFlood.Value = DurationOfFlood
        If p_DurationOfFlood.Value Is Nothing Then p_DurationOfFlood.Value = ""
        theCommand.Parameters.Add(p_DurationOfFlood)

        Dim p_UnitMeasureOfTime As New OleDbParameter
        p_UnitMeasureOfTime.ParameterName = "UnitMeasureOfTime"
        p_UnitMeasureOfTime.Value = UnitMeasureOfTime
        If p_UnitMeasureOfTime.Value Is Nothing Then p_UnitMeasureOfTime.Value = ""
        theCommand.Parameters.Add(p_UnitMeasureOfTime)

        Dim p_OtherDamage As New OleDbParameter
        p_OtherDamage.ParameterName = "OtherDamage"
        p_OtherDamage.Value = OtherDamage
        If p_OtherDamage.Value Is Nothing Then p_OtherDamage.Value = ""
        theCommand.Parameters.Add(p_OtherDamage)

        Dim p_DateOfDamage As New OleDbParameter
        p_DateOfDamage.ParameterName = "DateOfDamage"
        p_DateOfDamage.Value = DateOfDamage
        If p_DateOfDamage.Value Is Nothing Then p_DateOfDamage.Value = ""
        theCommand.Parameters.Add(p_DateOfDamage)

        Dim p_IsComplete As New OleDbParameter
        p_IsComplete.ParameterName = "IsComplete"
        p_IsComplete.Value = IsComplete
        theCommand.Parameters.Add(p_IsComplete)

        Dim p_RepairRecon As New OleDbParameter
        p_RepairRecon.ParameterName = " RepairRecon"
        p_RepairRecon.Value = RepairRecon
        If p_RepairRecon.Value Is Nothing Then p_RepairRecon.Value = ""
        theCommand.Parameters.Add(p_RepairRecon)

        Dim p_PreExistingImprovements As New OleDbParameter
        p_PreExistingImprovements.ParameterName = "PreExistingImprovements"
        p_PreExistingImprovements.Value = PreExistingImprovements
        If p_PreExistingImprovements.Value Is Nothing Then p_PreExistingImprovements.Value = ""
        theCommand.Parameters.Add(p_PreExistingImprovements)

        ' AssessmentID again goes last so it fills the query's final parameter, the one that
        ' selects the record to update.
        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        theCommand.Parameters.Add(p_AssessmentID)

        Dim theDataReader As OleDbDataReader = theCommand.ExecuteReader
        theDataReader.Close()
        Finally
        theConnection.Close()
        End Try


    End Sub


#Region "Local"
    ''' <summary>
    ''' Returns the same rows as getAllAssessments, but as an untyped DataTable whose columns and
    ''' types come from the reader's schema rather than from the Assessment mapping.
    ''' </summary>
    Public Shared Function getAllAssessmentsAsDataTable() As DataTable
        Dim theConnection As New OleDbConnection(ConnectionString("Local"))
        theConnection.Open()
        Dim theDataReader As OleDbDataReader
        Try

        Dim theCommand As New OleDbCommand("qryGetAllAssessments", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure


        Dim theAssessmentCollection As New AssessmentCollection
        theDataReader = theCommand.ExecuteReader
        Dim dt As New DataTable
        ' Load reads every remaining row from the reader into dt; the Finally then closes the
        ' reader and the connection after dt has been handed back.
        dt.Load(theDataReader)

        Return dt
        Finally
        If theDataReader IsNot Nothing Then theDataReader.Close()
        theConnection.Close()
        End Try

    End Function
#End Region

End Class
