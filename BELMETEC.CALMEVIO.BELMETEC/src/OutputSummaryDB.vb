' Saves, updates, loads and deletes OutputSummary records through named stored queries over OleDb,
' copying each property of an OutputSummary into a command parameter on the way in and each
' non-null column back into a new OutputSummary on the way out. Most methods use the connection
' string keyed "Local". The insert and the lookup by assessment each have a twin that runs the
' same query name against the "Server" key, so both databases must define those queries with the
' same parameter order. Each method opens or obtains one connection, runs one command, and closes
' the reader and the connection in a Finally block, so errors reach the caller without leaving a
' connection open.
Imports System.Data.OleDb

''' <summary>
''' All members are Shared and keep no state between calls; ConnectionString, called unqualified
''' throughout, is given the key "Local" or "Server" and its result is passed straight to
''' OleDbConnection.
''' </summary>
Public Class OutputSummaryDB

    Inherits DataAccess

    ''' <summary>
    ''' Adds one row from the given OutputSummary to the local database by running
    ''' qryAddOutputSummary with fourteen positional parameters: the two identifiers first, then the
    ''' twelve values.
    ''' </summary>
    Public Shared Sub insertOutputSummary(ByVal OutputSummary As OutputSummary)

        Dim dbCommand As OleDbCommand
        Dim DBConnection As New OleDbConnection(ConnectionString("Local"))
        ' Open sits outside the Try, so a failed open throws straight to the caller without
        ' reaching the Finally; once the connection is open, the Finally always closes it.
        DBConnection.Open()
        Try

        ' With CommandType.StoredProcedure the text is the name of a saved query, not SQL, so the
        ' query must exist in the local database under exactly this name.
        dbCommand = New OleDbCommand("qryAddOutputSummary", DBConnection)

        'Set our command type to StoredProcedure
        dbCommand.CommandType = CommandType.StoredProcedure

        'Set Auto-generated DB variables
        Dim myOuputSummaryIDParam As New OleDbParameter
        ' OleDb hands parameters to the query by position, so the order of the Add calls below,
        ' not these name strings, decides which query parameter gets which value; inserting or
        ' reordering an Add shifts every later value.
        myOuputSummaryIDParam.ParameterName = "OuputSummaryID"
        ' No OleDbType is set on any parameter, so the provider infers each one's type from the
        ' runtime type of the property value.
        myOuputSummaryIDParam.Value = OutputSummary.OutputSummaryID
        dbCommand.Parameters.Add(myOuputSummaryIDParam)

        Dim myAssessmentIDParam As New OleDbParameter
        myAssessmentIDParam.ParameterName = "AssessmentID"
        myAssessmentIDParam.Value = OutputSummary.AssessmentID
        dbCommand.Parameters.Add(myAssessmentIDParam)

        ' our user input declarations...

        Dim myProfessionalAppraisalParam As New OleDbParameter
        ' From here on the order is the same as in the update and in the reader below, which keeps
        ' the three methods easy to compare when a column is added.
        myProfessionalAppraisalParam.ParameterName = "ProfessionalAppraisal"
        myProfessionalAppraisalParam.Value = OutputSummary.ProfessionalAppraisal
        dbCommand.Parameters.Add(myProfessionalAppraisalParam)

        Dim myContractorEstimateParam As New OleDbParameter
        myContractorEstimateParam.ParameterName = "ContractorEstimate"
        myContractorEstimateParam.Value = OutputSummary.ContractorEstimate
        dbCommand.Parameters.Add(myContractorEstimateParam)

        Dim myCommunityEstimateParam As New OleDbParameter
        myCommunityEstimateParam.ParameterName = "CommunityEstimate"
        myCommunityEstimateParam.Value = OutputSummary.CommunityEstimate
        dbCommand.Parameters.Add(myCommunityEstimateParam)

        Dim myTaxAssessmentParam As New OleDbParameter
        myTaxAssessmentParam.ParameterName = "TaxAssessment"
        myTaxAssessmentParam.Value = OutputSummary.TaxAssessment
        dbCommand.Parameters.Add(myTaxAssessmentParam)

        Dim myFactorAdjustmentParam As New OleDbParameter
        myFactorAdjustmentParam.ParameterName = "FactorAdjustment"
        myFactorAdjustmentParam.Value = OutputSummary.FactorAdjustment
        dbCommand.Parameters.Add(myFactorAdjustmentParam)

        Dim myPreExistingImprovementsParam As New OleDbParameter
        myPreExistingImprovementsParam.ParameterName = "PreExistingImprovements"
        myPreExistingImprovementsParam.Value = OutputSummary.PreExistingImprovements
        dbCommand.Parameters.Add(myPreExistingImprovementsParam)

        Dim myPercentDamagedParam As New OleDbParameter
        myPercentDamagedParam.ParameterName = "PercentDamaged"
        myPercentDamagedParam.Value = OutputSummary.PercentDamaged
        dbCommand.Parameters.Add(myPercentDamagedParam)

        Dim myValueOfBuildingIDParam As New OleDbParameter
        myValueOfBuildingIDParam.ParameterName = "ValueOfBuildingID"
        myValueOfBuildingIDParam.Value = OutputSummary.ValueOfBuildingID
        dbCommand.Parameters.Add(myValueOfBuildingIDParam)

        Dim myCostOfRepairsIDParam As New OleDbParameter
        myCostOfRepairsIDParam.ParameterName = "CostOfRepairsID"
        myCostOfRepairsIDParam.Value = OutputSummary.CostOFRepairsID
        dbCommand.Parameters.Add(myCostOfRepairsIDParam)

        Dim myComputedDamagesParam As New OleDbParameter
        myComputedDamagesParam.ParameterName = "ComputedDamages"
        myComputedDamagesParam.Value = OutputSummary.ComputedDamages
        dbCommand.Parameters.Add(myComputedDamagesParam)

        Dim myComputedActualCashValueParam As New OleDbParameter
        myComputedActualCashValueParam.ParameterName = "ComputedActualCashValue"
        myComputedActualCashValueParam.Value = OutputSummary.ComputedActualCashValue
        dbCommand.Parameters.Add(myComputedActualCashValueParam)

        Dim myReplacementCostParam As New OleDbParameter
        myReplacementCostParam.ParameterName = "ReplacementCost"
        myReplacementCostParam.Value = OutputSummary.ReplacementCost
        dbCommand.Parameters.Add(myReplacementCostParam)

        ' The insert happens when ExecuteReader runs; nothing is read from the reader, and it is
        ' closed at once so the connection can be closed cleanly.
        Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
        dbReader.Close()

        Finally
        ' Runs whether or not the query threw; there is no Catch, so a failed insert still
        ' propagates to the caller after the connection is closed.
        DBConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same insert as insertOutputSummary, parameter for parameter, but against the "Server"
    ''' connection, so the server database needs its own qryAddOutputSummary with the identical
    ''' parameter order.
    ''' </summary>
    Public Shared Sub insertOutputSummaryServer(ByVal OutputSummary As OutputSummary)

        Dim dbCommand As OleDbCommand
        ' The only line that differs from the local insert is this key; any change to the
        ' parameter list must be made in both methods to keep them in step.
        Dim DBConnection As New OleDbConnection(ConnectionString("Server"))
        DBConnection.Open()
        Try

        dbCommand = New OleDbCommand("qryAddOutputSummary", DBConnection)

        'Set our command type to StoredProcedure
        dbCommand.CommandType = CommandType.StoredProcedure

        'Set Auto-generated DB variables
        Dim myOuputSummaryIDParam As New OleDbParameter
        ' Positional binding applies here too: the two identifiers come first, then the twelve
        ' values, matching the local insert exactly.
        myOuputSummaryIDParam.ParameterName = "OuputSummaryID"
        myOuputSummaryIDParam.Value = OutputSummary.OutputSummaryID
        dbCommand.Parameters.Add(myOuputSummaryIDParam)

        Dim myAssessmentIDParam As New OleDbParameter
        myAssessmentIDParam.ParameterName = "AssessmentID"
        myAssessmentIDParam.Value = OutputSummary.AssessmentID
        dbCommand.Parameters.Add(myAssessmentIDParam)

        ' our user input declarations...

        Dim myProfessionalAppraisalParam As New OleDbParameter
        myProfessionalAppraisalParam.ParameterName = "ProfessionalAppraisal"
        myProfessionalAppraisalParam.Value = OutputSummary.ProfessionalAppraisal
        dbCommand.Parameters.Add(myProfessionalAppraisalParam)

        Dim myContractorEstimateParam As New OleDbParameter
        myContractorEstimateParam.ParameterName = "ContractorEstimate"
        myContractorEstimateParam.Value = OutputSummary.ContractorEstimate
        dbCommand.Parameters.Add(myContractorEstimateParam)

        Dim myCommunityEstimateParam As New OleDbParameter
        myCommunityEstimateParam.ParameterName = "CommunityEstimate"
        myCommunityEstimateParam.Value = OutputSummary.CommunityEstimate
        dbCommand.Parameters.Add(myCommunityEstimateParam)

        Dim myTaxAssessmentParam As New OleDbParameter
        myTaxAssessmentParam.ParameterName = "TaxAssessment"
        myTaxAssessmentParam.Value = OutputSummary.TaxAssessment
        dbCommand.Parameters.Add(myTaxAssessmentParam)

        Dim myFactorAdjustmentParam As New OleDbParameter
        myFactorAdjustmentParam.ParameterName = "FactorAdjustment"
        myFactorAdjustmentParam.Value = OutputSummary.FactorAdjustment
        dbCommand.Parameters.Add(myFactorAdjustmentParam)

        Dim myPreExistingImprovementsParam As New OleDbParameter
        myPreExistingImprovementsParam.ParameterName = "PreExistingImprovements"
        myPreExistingImprovementsParam.Value = OutputSummary.PreExistingImprovements
        dbCommand.Parameters.Add(myPreExistingImprovementsParam)

        Dim myPercentDamagedParam As New OleDbParameter
        myPercentDamagedParam.ParameterName = "PercentDamaged"
        myPercentDamagedParam.Value = OutputSummary.PercentDamaged
        dbCommand.Parameters.Add(myPercentDamagedParam)

        Dim myValueOfBuildingIDParam As New OleDbParameter
        myValueOfBuildingIDParam.ParameterName = "ValueOfBuildingID"
        myValueOfBuildingIDParam.Value = OutputSummary.ValueOfBuildingID
        dbCommand.Parameters.Add(myValueOfBuildingIDParam)

        Dim myCostOfRepairsIDParam As New OleDbParameter
        myCostOfRepairsIDParam.ParameterName = "CostOfRepairsID"
        myCostOfRepairsIDParam.Value = OutputSummary.CostOFRepairsID
        dbCommand.Parameters.Add(myCostOfRepairsIDParam)

        Dim myComputedDamagesParam As New OleDbParameter
        myComputedDamagesParam.ParameterName = "ComputedDamages"
        myComputedDamagesParam.Value = OutputSummary.ComputedDamages
        dbCommand.Parameters.Add(myComputedDamagesParam)

        Dim myComputedActualCashValueParam As New OleDbParameter
        myComputedActualCashValueParam.ParameterName = "ComputedActualCashValue"
        myComputedActualCashValueParam.Value = OutputSummary.ComputedActualCashValue
        dbCommand.Parameters.Add(myComputedActualCashValueParam)

        Dim myReplacementCostParam As New OleDbParameter
        myReplacementCostParam.ParameterName = "ReplacementCost"
        myReplacementCostParam.Value = OutputSummary.ReplacementCost
        dbCommand.Parameters.Add(myReplacementCostParam)

        ' As in the local insert, the reader exists only to execute the query and is closed
        ' without being read.
        Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
        dbReader.Close()

        Finally
        DBConnection.Close()
        End Try

    End Sub

    '<summary>
    'updOutputSummary : edits selected record in the database
    '</summary>
    '<param name="theOutputSummary">an OutputSummary object</param>
    Public Shared Sub updOutputSummary(ByVal theOutputSummary As OutputSummary)
        ' Rewrites the twelve value columns of one local row, chosen by OutputSummaryID;
        ' AssessmentID is not passed, so an update cannot move a summary to another assessment.
        Dim MyConnection As OleDbConnection
        Dim dbCommand As OleDbCommand

        ' get the connection and open it
        MyConnection = New OleDbConnection(ConnectionString("Local"))
        MyConnection.Open()
        Try

        ' Runs the saved query qryUpdOutputSummary on the local connection; there is no server
        ' version of the update.
        dbCommand = New OleDbCommand("qryUpdOutputSummary", MyConnection)

        'Set our command type to StoredProcedure
        dbCommand.CommandType = CommandType.StoredProcedure

        'Create Parameters and fill them with data and add them to the command

        Dim myProfessionalAppraisalParam As New OleDbParameter
        ' The twelve values are added first and the identifier last, the reverse of the insert,
        ' because binding is positional and the query expects its SET values before its row
        ' selector.
        myProfessionalAppraisalParam.ParameterName = "ProfessionalAppraisal"
        myProfessionalAppraisalParam.Value = theOutputSummary.ProfessionalAppraisal
        dbCommand.Parameters.Add(myProfessionalAppraisalParam)

        Dim myContractorEstimateParam As New OleDbParameter
        myContractorEstimateParam.ParameterName = "ContractorEstimate"
        myContractorEstimateParam.Value = theOutputSummary.ContractorEstimate
        dbCommand.Parameters.Add(myContractorEstimateParam)

        Dim myCommunityEstimateParam As New OleDbParameter
        myCommunityEstimateParam.ParameterName = "CommunityEstimate"
        myCommunityEstimateParam.Value = theOutputSummary.CommunityEstimate
        dbCommand.Parameters.Add(myCommunityEstimateParam)

        Dim myTaxAssessmentParam As New OleDbParameter
        myTaxAssessmentParam.ParameterName = "TaxAssessment"
        myTaxAssessmentParam.Value = theOutputSummary.TaxAssessment
        dbCommand.Parameters.Add(myTaxAssessmentParam)

        Dim myFactorAdjustmentParam As New OleDbParameter
        myFactorAdjustmentParam.ParameterName = "FactorAdjustment"
        myFactorAdjustmentParam.Value = theOutputSummary.FactorAdjustment
        dbCommand.Parameters.Add(myFactorAdjustmentParam)

        Dim myPreExistingImprovementsParam As New OleDbParameter
        myPreExistingImprovementsParam.ParameterName = "PreExistingImprovements"
        myPreExistingImprovementsParam.Value = theOutputSummary.PreExistingImprovements
        dbCommand.Parameters.Add(myPreExistingImprovementsParam)

        Dim myPercentDamagedParam As New OleDbParameter
        myPercentDamagedParam.ParameterName = "PercentDamaged"
        myPercentDamagedParam.Value = theOutputSummary.PercentDamaged
        dbCommand.Parameters.Add(myPercentDamagedParam)

        Dim myValueOfBuildingIDParam As New OleDbParameter
        myValueOfBuildingIDParam.ParameterName = "ValueOfBuildingID"
        myValueOfBuildingIDParam.Value = theOutputSummary.ValueOfBuildingID
        dbCommand.Parameters.Add(myValueOfBuildingIDParam)

        Dim myCostOfRepairsIDParam As New OleDbParameter
        myCostOfRepairsIDParam.ParameterName = "CostOfRepairsID"
        myCostOfRepairsIDParam.Value = theOutputSummary.CostOFRepairsID
        dbCommand.Parameters.Add(myCostOfRepairsIDParam)

        Dim myComputedDamagesParam As New OleDbParameter
        myComputedDamagesParam.ParameterName = "ComputedDamages"
        myComputedDamagesParam.Value = theOutputSummary.ComputedDamages
        dbCommand.Parameters.Add(myComputedDamagesParam)

        Dim myComputedActualCashValueParam As New OleDbParameter
        myComputedActualCashValueParam.ParameterName = "ComputedActualCashValue"
        myComputedActualCashValueParam.Value = theOutputSummary.ComputedActualCashValue
        dbCommand.Parameters.Add(myComputedActualCashValueParam)

        Dim myReplacementCostParam As New OleDbParameter
        myReplacementCostParam.ParameterName = "ReplacementCost"
        myReplacementCostParam.Value = theOutputSummary.ReplacementCost
        dbCommand.Parameters.Add(myReplacementCostParam)

        ' Added thirteenth, after all twelve values; moving this Add earlier would shift every
        ' value by one column and select the row by the wrong number.
        Dim myOutputSummaryIDParam As New OleDbParameter
        myOutputSummaryIDParam.ParameterName = "OutputSummaryID"
        myOutputSummaryIDParam.Value = theOutputSummary.OutputSummaryID
        dbCommand.Parameters.Add(myOutputSummaryIDParam)

        ' If no row matches the identifier, nothing here reports it: the query runs, the reader
        ' closes and the method returns normally.
        Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
        dbReader.Close()

        Finally
        ' Close the connection
        MyConnection.Close()
        End Try

    End Sub

    '<summary>
    'getOutputSummary : returns a OutputSummary object
    '</summary>
    '<param name="OutputSummaryID">a OutputSummary identifier</param>
    Public Shared Function getOutputSummary(ByVal OutputSummaryID As Integer) As OutputSummary
        ' Loads one summary from the local database by its integer identifier and returns a new
        ' OutputSummary; when no row matches, the caller gets an object with only its default
        ' property values.
        Dim dbConnection As OleDbConnection
        Dim dbCommand As OleDbCommand

        'Open the connection
        dbConnection = New OleDbConnection(ConnectionString("Local"))
        dbConnection.Open()
        ' Set to Nothing before the Try so the Finally can tell whether ExecuteReader got far
        ' enough to create a reader.
        Dim dbReader As OleDbDataReader = Nothing
        Try

        dbCommand = New OleDbCommand("qryAllFromOutputSummary", dbConnection)

        'Set our command type to StoredProcedure
        dbCommand.CommandType = CommandType.StoredProcedure

        'Create Parameters and fill them with data
        Dim myOutputSummaryIDParam As New OleDbParameter
        myOutputSummaryIDParam.ParameterName = "OutputSummaryID"
        ' The identifier arrives as an Integer and goes in as the query's only parameter.
        myOutputSummaryIDParam.Value = OutputSummaryID
        dbCommand.Parameters.Add(myOutputSummaryIDParam)

        dbReader = dbCommand.ExecuteReader()

        ' Created before the Read so that a missing row still yields an object rather than
        ' Nothing.
        Dim OutputSummary As New OutputSummary
        ' Read is called once, so if the query returns several rows only the first is copied and
        ' the rest are ignored.
        If dbReader.Read() Then
            With OutputSummary
                ' Each column is copied only when it is not DBNull, so a null column leaves the
                ' matching property at whatever the OutputSummary constructor set; the identifiers
                ' are converted with CType to String.
                If Not IsDBNull(dbReader("OutputSummaryID")) Then .OutputSummaryID = CType(dbReader("OutputSummaryID"), String)
                If Not IsDBNull(dbReader("AssessmentID")) Then .AssessmentID = CType(dbReader("AssessmentID"), String)
                If Not IsDBNull(dbReader("ProfessionalAppraisal")) Then .ProfessionalAppraisal = CType(dbReader("ProfessionalAppraisal"), Double)
                If Not IsDBNull(dbReader("ContractorEstimate")) Then .ContractorEstimate = CType(dbReader("ContractorEstimate"), Double)
                If Not IsDBNull(dbReader("CommunityEstimate")) Then .CommunityEstimate = CType(dbReader("CommunityEstimate"), Double)
                If Not IsDBNull(dbReader("TaxAssessment")) Then .TaxAssessment = CType(dbReader("TaxAssessment"), Double)
                If Not IsDBNull(dbReader("FactorAdjustment")) Then .FactorAdjustment = CType(dbReader("FactorAdjustment"), Double)
                If Not IsDBNull(dbReader("PreExistingImprovements")) Then .PreExistingImprovements = CType(dbReader("PreExistingImprovements"), Double)
                If Not IsDBNull(dbReader("PercentDamaged")) Then .PercentDamaged = CType(dbReader("PercentDamaged"), Double)
                ' The two building and repair identifiers are converted to Integer and the rest to
                ' Double; a value that CType cannot convert throws InvalidCastException, and the
                ' Finally still closes the reader and connection.
                If Not IsDBNull(dbReader("ValueOfBuildingID")) Then .ValueOfBuildingID = CType(dbReader("ValueOfBuildingID"), Integer)
                If Not IsDBNull(dbReader("CostOfRepairsID")) Then .CostOFRepairsID = CType(dbReader("CostOfRepairsID"), Integer)
                If Not IsDBNull(dbReader("ComputedDamages")) Then .ComputedDamages = CType(dbReader("ComputedDamages"), Double)
                If Not IsDBNull(dbReader("ComputedActualCashValue")) Then .ComputedActualCashValue = CType(dbReader("ComputedActualCashValue"), Double)
                If Not IsDBNull(dbReader("ReplacementCost")) Then .ReplacementCost = CType(dbReader("ReplacementCost"), Double)
            End With
        End If
        ' The return value is assigned through the function name inside the Try, and the Finally
        ' still runs before control goes back to the caller.
        getOutputSummary = OutputSummary

        Finally
        ' The reader is closed before its connection, and only when ExecuteReader actually
        ' returned one.
        If dbReader IsNot Nothing Then dbReader.Close()
        'Close the connection
        dbConnection.Close()
        End Try

    End Function

    '<summary>
    'deleteOutputSummary : deletes a selected record from the database
    '</summary>
    '<param name="OutputSummaryID">a OutputSummary identifier</param>
    Public Shared Sub deleteOutputSummary(ByVal OutputSummaryID As Integer)
        ' Removes one local row by its integer identifier through qryDeleteOutputSummary; a
        ' missing identifier raises no error here.
        Dim MyConnection As OleDbConnection
        Dim dbCommand As OleDbCommand

        ' get the connection and open it
        MyConnection = New OleDbConnection(ConnectionString("Local"))
        MyConnection.Open()
        Try

        dbCommand = New OleDbCommand("qryDeleteOutputSummary", MyConnection)

        'Set our command type to StoredProcedure
        dbCommand.CommandType = CommandType.StoredProcedure

        'Create Parameters and fill them with data and add them to the command
        Dim myOutputSummaryIDParam As New OleDbParameter
        myOutputSummaryIDParam.ParameterName = "OutputSummaryID"
        ' The single positional parameter, so the delete query must take the identifier as its
        ' first and only input.
        myOutputSummaryIDParam.Value = OutputSummaryID
        dbCommand.Parameters.Add(myOutputSummaryIDParam)

        ' As in the insert and the update, the reader only triggers execution and is closed
        ' unread.
        Dim dbReader As OleDbDataReader = dbCommand.ExecuteReader()
        dbReader.Close()

        Finally
        ' Close the connection
        MyConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the summary for an assessment identifier in the local database and returns a new
    ''' OutputSummary, left at its defaults when no row is found.
    ''' </summary>
    Public Shared Function getOutputSummary_AssessmentID(ByVal AssessmentID As String) As OutputSummary
        ' The connection created here is replaced on the next assignment, so only the object
        ' returned by getLocalDatabaseConnection is used.
        Dim dbConnection As New OleDbConnection
        Dim dbCommand As OleDbCommand

        ' This method does not call Open, and ExecuteReader needs an open connection, so it
        ' depends on getLocalDatabaseConnection returning one that is already open.
        dbConnection = TheDataBaseConnection.getLocalDatabaseConnection  ' gets the Proper Connection
        ' There is no initializer, but a VB local defaults to Nothing, so the IsNot Nothing test
        ' in the Finally still works when ExecuteReader throws.
        Dim dbReader As OleDbDataReader
        Dim OutputSummary As New OutputSummary
        Try

        dbCommand = New OleDbCommand("qryGetOutputSummary_AssessmentID", dbConnection)
        dbCommand.CommandType = CommandType.StoredProcedure

        Dim myAssessmentID As New OleDbParameter
        myAssessmentID.ParameterName = "AssessmentID"
        myAssessmentID.Value = AssessmentID
        dbCommand.Parameters.Add(myAssessmentID)

        dbReader = dbCommand.ExecuteReader()

        ' Only the first matching row is read; if several summaries share the same AssessmentID,
        ' the others are silently ignored.
        If dbReader.Read() Then
            With OutputSummary
                If Not IsDBNull(dbReader("OutputSummaryID")) Then .OutputSummaryID = CType(dbReader("OutputSummaryID"), String)
                If Not IsDBNull(dbReader("AssessmentID")) Then .AssessmentID = CType(dbReader("AssessmentID"), String)
                If Not IsDBNull(dbReader("ProfessionalAppraisal")) Then .ProfessionalAppraisal = CType(dbReader("ProfessionalAppraisal"), Double)
                If Not IsDBNull(dbReader("ContractorEstimate")) Then .ContractorEstimate = CType(dbReader("ContractorEstimate"), Double)
                If Not IsDBNull(dbReader("CommunityEstimate")) Then .CommunityEstimate = CType(dbReader("CommunityEstimate"), Double)
                If Not IsDBNull(dbReader("TaxAssessment")) Then .TaxAssessment = CType(dbReader("TaxAssessment"), Double)
                If Not IsDBNull(dbReader("FactorAdjustment")) Then .FactorAdjustment = CType(dbReader("FactorAdjustment"), Double)
                If Not IsDBNull(dbReader("PreExistingImprovements")) Then .PreExistingImprovements = CType(dbReader("PreExistingImprovements"), Double)
                If Not IsDBNull(dbReader("PercentDamaged")) Then .PercentDamaged = CType(dbReader("PercentDamaged"), Double)
                If Not IsDBNull(dbReader("ValueOfBuildingID")) Then .ValueOfBuildingID = CType(dbReader("ValueOfBuildingID"), Integer)
                If Not IsDBNull(dbReader("CostOfRepairsID")) Then .CostOFRepairsID = CType(dbReader("CostOfRepairsID"), Integer)
                If Not IsDBNull(dbReader("ComputedDamages")) Then .ComputedDamages = CType(dbReader("ComputedDamages"), Double)
                If Not IsDBNull(dbReader("ComputedActualCashValue")) Then .ComputedActualCashValue = CType(dbReader("ComputedActualCashValue"), Double)
                If Not IsDBNull(dbReader("ReplacementCost")) Then .ReplacementCost = CType(dbReader("ReplacementCost"), Double)
            End With
        End If
        Finally
        ' The reader is closed first, because a connection with an open reader attached cannot be
        ' reused.
        If dbReader IsNot Nothing Then dbReader.Close()

        ' The connection obtained from getLocalDatabaseConnection is closed here, even though this
        ' method did not open it.
        dbConnection.Close()
        End Try

        ' Assigned after the Try, so this line is reached only when the lookup completes; any
        ' exception leaves the method before a result is set.
        getOutputSummary_AssessmentID = OutputSummary

    End Function

    ''' <summary>
    ''' Server twin of getOutputSummary_AssessmentID: the same query and the same column mapping,
    ''' but it opens its own connection from the "Server" key instead of using the local helper.
    ''' </summary>
    Public Shared Function getOutputSummary_AssessmentIDFromServer(ByVal AssessmentID As String) As OutputSummary
        ' The connection created here is replaced by the one built two lines below.
        Dim dbConnection As New OleDbConnection
        Dim dbCommand As OleDbCommand

        ' Unlike the local lookup, this method opens the connection itself, so the Finally closes
        ' a connection this method owns.
        dbConnection = New OleDbConnection(ConnectionString("Server"))
        dbConnection.Open()
        Dim dbReader As OleDbDataReader
        Dim OutputSummary As New OutputSummary
        Try

        dbCommand = New OleDbCommand("qryGetOutputSummary_AssessmentID", dbConnection)
        dbCommand.CommandType = CommandType.StoredProcedure

        Dim myAssessmentID As New OleDbParameter
        myAssessmentID.ParameterName = "AssessmentID"
        myAssessmentID.Value = AssessmentID
        dbCommand.Parameters.Add(myAssessmentID)

        dbReader = dbCommand.ExecuteReader()

        ' As in the local lookup, only the first row is copied, and null columns keep the defaults
        ' of the new OutputSummary.
        If dbReader.Read() Then
            With OutputSummary
                If Not IsDBNull(dbReader("OutputSummaryID")) Then .OutputSummaryID = CType(dbReader("OutputSummaryID"), String)
                If Not IsDBNull(dbReader("AssessmentID")) Then .AssessmentID = CType(dbReader("AssessmentID"), String)
                If Not IsDBNull(dbReader("ProfessionalAppraisal")) Then .ProfessionalAppraisal = CType(dbReader("ProfessionalAppraisal"), Double)
                If Not IsDBNull(dbReader("ContractorEstimate")) Then .ContractorEstimate = CType(dbReader("ContractorEstimate"), Double)
                If Not IsDBNull(dbReader("CommunityEstimate")) Then .CommunityEstimate = CType(dbReader("CommunityEstimate"), Double)
                If Not IsDBNull(dbReader("TaxAssessment")) Then .TaxAssessment = CType(dbReader("TaxAssessment"), Double)
                If Not IsDBNull(dbReader("FactorAdjustment")) Then .FactorAdjustment = CType(dbReader("FactorAdjustment"), Double)
                If Not IsDBNull(dbReader("PreExistingImprovements")) Then .PreExistingImprovements = CType(dbReader("PreExistingImprovements"), Double)
                If Not IsDBNull(dbReader("PercentDamaged")) Then .PercentDamaged = CType(dbReader("PercentDamaged"), Double)
                If Not IsDBNull(dbReader("ValueOfBuildingID")) Then .ValueOfBuildingID = CType(dbReader("ValueOfBuildingID"), Integer)
                If Not IsDBNull(dbReader("CostOfRepairsID")) Then .CostOFRepairsID = CType(dbReader("CostOfRepairsID"), Integer)
                If Not IsDBNull(dbReader("ComputedDamages")) Then .ComputedDamages = CType(dbReader("ComputedDamages"), Double)
                If Not IsDBNull(dbReader("ComputedActualCashValue")) Then .ComputedActualCashValue = CType(dbReader("ComputedActualCashValue"), Double)
                If Not IsDBNull(dbReader("ReplacementCost")) Then .ReplacementCost = CType(dbReader("ReplacementCost"), Double)
            End With
        End If
        Finally
        ' Closes the reader, if ExecuteReader returned one, before the server connection is
        ' closed.
        If dbReader IsNot Nothing Then dbReader.Close()

        dbConnection.Close()
        End Try

        ' Set only after the Try finishes, so the caller gets either a populated or a default
        ' OutputSummary, or an exception.
        getOutputSummary_AssessmentIDFromServer = OutputSummary

    End Function

End Class
