Imports System.Data.OleDb

''' <summary>
''' Reads and writes one additional adjustments row per assessment through stored queries, either on
''' the local database or on the server. Each priced refinement is kept as a quantity and a unit
''' cost, not as their product. For example, 3 units at 150 are saved as 3 and 150, and the 450 is
''' never stored.
''' </summary>
Public Class AdditionalAdjustmentsDB
    Inherits DataAccess

    ' insert a AddAdjustments  for a insert in Assessment Bucket for the user
    Public Shared Sub insertAddAdjustments_Assessment(ByVal workAddAdjustments As AdditionalAdjustments)
        ' Open is called before Try, so if the connection cannot be opened the exception leaves
        ' the method at once and the Finally block never runs. Once the connection is open, every
        ' later failure still reaches the Close in Finally.
        Dim myOleDbConnection1 As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        myOleDbConnection1.Open()
        Try

        'Next create a command object
        Dim cmdgetClient As OleDbCommand = New OleDbCommand("qryAddAdditionalAdjustments_Assessment", myOleDbConnection1)
        ' StoredProcedure makes the provider run the saved query
        ' qryAddAdditionalAdjustments_Assessment by its name. The values reach the query in the
        ' order they are added to Parameters, so the blocks below must keep the order of the
        ' query's own parameter list.
        cmdgetClient.CommandType = CommandType.StoredProcedure
        '------------------------------------

        Dim AdditionalAdjustmentsIDParam As New OleDbParameter
        With AdditionalAdjustmentsIDParam
            .ParameterName = "AdditionalAdjustmentsID"
            ' The ID is copied from the object as it is, with no substitution, so the caller must
            ' set it before the insert. Nothing in this method creates an ID or reads one back
            ' from the database.
            .Value = workAddAdjustments.AdditionalAdjustmentsID
        End With
        ' Parameters.Add appends to the end of the list, so this ID is the first value the query
        ' receives and AssessmentID is the second.
        cmdgetClient.Parameters.Add(AdditionalAdjustmentsIDParam)

        Dim AssessmentIDParam As New OleDbParameter
        With AssessmentIDParam
            .ParameterName = "AssessmentID"
            ' AssessmentID ties the row to its assessment. getAdditionalAdjustments later finds
            ' the row through this same value.
            .Value = workAddAdjustments.AssessmentID
        End With
        cmdgetClient.Parameters.Add(AssessmentIDParam)

        Dim AddRefine1NameParam As New OleDbParameter
        With AddRefine1NameParam
            .ParameterName = "AddRefine1Name"
            .Value = workAddAdjustments.AddRefine1Name
            ' With Object operands, = Nothing is also True for an empty string. Both a missing
            ' name and "" are therefore sent as "", never as DBNull.
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        ' For example, AddRefine1Name left as Nothing is bound as "", so this parameter always
        ' carries a String value.
        cmdgetClient.Parameters.Add(AddRefine1NameParam)

        Dim AddRefine1QtyParam As New OleDbParameter
        With AddRefine1QtyParam
            .ParameterName = "AddRefine1Qty"
            .Value = workAddAdjustments.AddRefine1Qty
            ' = Nothing is also True for a numeric 0, so only zero takes this branch, and zero is
            ' still what gets sent.
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine1QtyParam)

        Dim AddRefine1UnitCostParam As New OleDbParameter
        With AddRefine1UnitCostParam
            .ParameterName = "AddRefine1UnitCost"
            .Value = workAddAdjustments.AddRefine1UnitCost
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine1UnitCostParam)

        Dim AddRefine2NameParam As New OleDbParameter
        With AddRefine2NameParam
            .ParameterName = "AddRefine2Name"
            .Value = workAddAdjustments.AddRefine2Name
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine2NameParam)

        Dim AddRefine2QtyParam As New OleDbParameter
        With AddRefine2QtyParam
            .ParameterName = "AddRefine2Qty"
            .Value = workAddAdjustments.AddRefine2Qty
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine2QtyParam)

        Dim AddRefine2UnitCostParam As New OleDbParameter
        With AddRefine2UnitCostParam
            .ParameterName = "AddRefine2UnitCost"
            .Value = workAddAdjustments.AddRefine2UnitCost
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine2UnitCostParam)

        Dim AddRefine3NameParam As New OleDbParameter
        With AddRefine3NameParam
            .ParameterName = "AddRefine3Name"
            .Value = workAddAdjustments.AddRefine3Name
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine3NameParam)

        Dim AddRefine3QtyParam As New OleDbParameter
        With AddRefine3QtyParam
            .ParameterName = "AddRefine3Qty"
            .Value = workAddAdjustments.AddRefine3Qty
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine3QtyParam)

        Dim AddRefine3UnitCostParam As New OleDbParameter
        With AddRefine3UnitCostParam
            .ParameterName = "AddRefine3UnitCost"
            .Value = workAddAdjustments.AddRefine3UnitCost
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine3UnitCostParam)

        ' The two lump-sum refinements carry a name and one amount each, with no quantity or unit
        ' cost. They use the same empty-name and zero handling as the three priced refinements
        ' above.
        Dim LumpSumRefine1NameParam As New OleDbParameter
        With LumpSumRefine1NameParam
            .ParameterName = "LumpSumRefine1Name"
            .Value = workAddAdjustments.LumpSumRefine1Name
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(LumpSumRefine1NameParam)

        Dim LumpSumRefine1ValueParam As New OleDbParameter
        With LumpSumRefine1ValueParam
            .ParameterName = "LumpSumRefine1Value"
            .Value = workAddAdjustments.LumpSumRefine1Value
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(LumpSumRefine1ValueParam)

        Dim LumpSumRefine2NameParam As New OleDbParameter
        With LumpSumRefine2NameParam
            .ParameterName = "LumpSumRefine2Name"
            .Value = workAddAdjustments.LumpSumRefine2Name
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(LumpSumRefine2NameParam)

        Dim LumpSumRefine2ValueParam As New OleDbParameter
        With LumpSumRefine2ValueParam
            .ParameterName = "LumpSumRefine2Value"
            .Value = workAddAdjustments.LumpSumRefine2Value
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        ' LumpSumRefine2Value is the last of the fifteen values, so a field appended to the
        ' query's parameter list is added after this block.
        cmdgetClient.Parameters.Add(LumpSumRefine2ValueParam)

        ' Nothing is read from the result. The reader is closed before the connection it holds.
        Dim dr As OleDbDataReader = cmdgetClient.ExecuteReader()
        dr.Close()
        Finally
            ' Close runs on every path once the connection is open, including when ExecuteReader
            ' throws, for example because the query is absent from the database.
            myOleDbConnection1.Close()
        End Try
    End Sub

    ' insert a AddAdjustments  for a insert in Assessment Bucket for the user on the server as part of the new publish
    Public Shared Sub insertAddAdjustments_AssessmentServer(ByVal workAddAdjustments As AdditionalAdjustments)
        ' Only the connection string differs from insertAddAdjustments_Assessment, so a field
        ' added to one must be added to both in the same place.
        Dim myOleDbConnection1 As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Server"))
        ' As in the local insert, Open sits before Try, so a server that cannot be reached throws
        ' here without running Finally.
        myOleDbConnection1.Open()
        Try

        'Next create a command object
        Dim cmdgetClient As OleDbCommand = New OleDbCommand("qryAddAdditionalAdjustments_Assessment", myOleDbConnection1)
        ' The query name is the same one used locally, so the server database must also define
        ' qryAddAdditionalAdjustments_Assessment with its parameters in the same order as the Add
        ' calls that follow.
        cmdgetClient.CommandType = CommandType.StoredProcedure
        '------------------------------------

        Dim AdditionalAdjustmentsIDParam As New OleDbParameter
        ' ID and AssessmentID are again the only two values sent with no Nothing or zero check.
        With AdditionalAdjustmentsIDParam
            .ParameterName = "AdditionalAdjustmentsID"
            ' Sending the caller's AdditionalAdjustmentsID gives the server row the same ID value
            ' as the object, so long as the query stores that parameter.
            .Value = workAddAdjustments.AdditionalAdjustmentsID
        End With
        cmdgetClient.Parameters.Add(AdditionalAdjustmentsIDParam)

        Dim AssessmentIDParam As New OleDbParameter
        With AssessmentIDParam
            .ParameterName = "AssessmentID"
            .Value = workAddAdjustments.AssessmentID
        End With
        cmdgetClient.Parameters.Add(AssessmentIDParam)

        Dim AddRefine1NameParam As New OleDbParameter
        With AddRefine1NameParam
            .ParameterName = "AddRefine1Name"
            .Value = workAddAdjustments.AddRefine1Name
            ' The empty-name and zero rules match the local insert exactly. For example, a Nothing
            ' AddRefine2Name goes to the server as "", and a quantity of 0 goes as 0.
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine1NameParam)

        Dim AddRefine1QtyParam As New OleDbParameter
        With AddRefine1QtyParam
            .ParameterName = "AddRefine1Qty"
            .Value = workAddAdjustments.AddRefine1Qty
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine1QtyParam)

        Dim AddRefine1UnitCostParam As New OleDbParameter
        With AddRefine1UnitCostParam
            .ParameterName = "AddRefine1UnitCost"
            .Value = workAddAdjustments.AddRefine1UnitCost
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine1UnitCostParam)

        Dim AddRefine2NameParam As New OleDbParameter
        With AddRefine2NameParam
            .ParameterName = "AddRefine2Name"
            .Value = workAddAdjustments.AddRefine2Name
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine2NameParam)

        Dim AddRefine2QtyParam As New OleDbParameter
        With AddRefine2QtyParam
            .ParameterName = "AddRefine2Qty"
            .Value = workAddAdjustments.AddRefine2Qty
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine2QtyParam)

        Dim AddRefine2UnitCostParam As New OleDbParameter
        With AddRefine2UnitCostParam
            .ParameterName = "AddRefine2UnitCost"
            .Value = workAddAdjustments.AddRefine2UnitCost
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine2UnitCostParam)

        Dim AddRefine3NameParam As New OleDbParameter
        With AddRefine3NameParam
            .ParameterName = "AddRefine3Name"
            .Value = workAddAdjustments.AddRefine3Name
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine3NameParam)

        Dim AddRefine3QtyParam As New OleDbParameter
        With AddRefine3QtyParam
            .ParameterName = "AddRefine3Qty"
            .Value = workAddAdjustments.AddRefine3Qty
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine3QtyParam)

        Dim AddRefine3UnitCostParam As New OleDbParameter
        With AddRefine3UnitCostParam
            .ParameterName = "AddRefine3UnitCost"
            .Value = workAddAdjustments.AddRefine3UnitCost
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(AddRefine3UnitCostParam)

        Dim LumpSumRefine1NameParam As New OleDbParameter
        With LumpSumRefine1NameParam
            .ParameterName = "LumpSumRefine1Name"
            .Value = workAddAdjustments.LumpSumRefine1Name
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(LumpSumRefine1NameParam)

        Dim LumpSumRefine1ValueParam As New OleDbParameter
        With LumpSumRefine1ValueParam
            .ParameterName = "LumpSumRefine1Value"
            .Value = workAddAdjustments.LumpSumRefine1Value
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(LumpSumRefine1ValueParam)

        Dim LumpSumRefine2NameParam As New OleDbParameter
        With LumpSumRefine2NameParam
            .ParameterName = "LumpSumRefine2Name"
            .Value = workAddAdjustments.LumpSumRefine2Name
            If .Value = Nothing Then
                .Value = ""
            End If
        End With
        cmdgetClient.Parameters.Add(LumpSumRefine2NameParam)

        Dim LumpSumRefine2ValueParam As New OleDbParameter
        With LumpSumRefine2ValueParam
            .ParameterName = "LumpSumRefine2Value"
            .Value = workAddAdjustments.LumpSumRefine2Value
            If .Value = Nothing Then
                .Value = 0
            End If
        End With
        cmdgetClient.Parameters.Add(LumpSumRefine2ValueParam)

        Dim dr As OleDbDataReader = cmdgetClient.ExecuteReader()
        dr.Close()
        Finally
            ' There is no Catch, so any exception from the server query still passes up to the
            ' caller after this Close.
            myOleDbConnection1.Close()
        End Try
    End Sub


    ' get a AdditionalAdjustment to display in the form
    Public Shared Function getAdditionalAdjustments(ByVal AssessmentID As String) As AdditionalAdjustments
        Dim dwellingDAOConnection As New OleDbConnection()
        ' No Open is called here, so the ExecuteReader below relies on getLocalDatabaseConnection
        ' handing back an open connection.
        dwellingDAOConnection = TheDataBaseConnection.getLocalDatabaseConnection()
        ' Everything from here on is inside Try, so the connection returned by the helper is
        ' closed when the method ends, whether it returns a value or throws.
        Try
        'Next create a command object
        Dim cmdgetAdjustments As OleDbCommand = New OleDbCommand("qryGetAdditionalAdjustments", dwellingDAOConnection)
        ' The single AssessmentID parameter is the only filter sent to
        ' qryGetAdditionalAdjustments.
        cmdgetAdjustments.CommandType = CommandType.StoredProcedure
        '------------------------------

        Dim AssessmentIDParam As New OleDbParameter
        With AssessmentIDParam
            .ParameterName = "AssessmentID"
            .Value = AssessmentID
        End With
        cmdgetAdjustments.Parameters.Add(AssessmentIDParam)

        Dim dr As OleDbDataReader = cmdgetAdjustments.ExecuteReader()
        ' The object is created before any row is checked, so the method never returns Nothing.
        ' When no row matches the AssessmentID, the caller gets a new AdditionalAdjustments with
        ' every property left as the class initialises it.
        Dim theAdditionalAdjustments As New AdditionalAdjustments
        '----------------
        If dr.Read() Then
            With theAdditionalAdjustments
                ' The column is named AdditionalAdjustmentID, without the s of the property.
                ' Fields are read by column name, so each name must match the query's column
                ' exactly, and a missing column throws.
                If IsDBNull(dr("AdditionalAdjustmentID")) = False Then
                    ' CStr turns a numeric key into text before it is assigned, so for example 17
                    ' becomes "17".
                    .AdditionalAdjustmentsID = CStr(dr("AdditionalAdjustmentID"))
                End If
                If IsDBNull(dr("AssessmentID")) = False Then
                    ' AssessmentID is copied back from the row rather than from the argument, so
                    ' the returned object carries it only when a row was found.
                    .AssessmentID = CStr(dr("AssessmentID"))
                End If
                If IsDBNull(dr("AddRefine1Name")) = False Then
                    ' A Null name stays as the class initialises it. A name saved through the
                    ' insert as "" is copied back by CStr as "".
                    .AddRefine1Name = CStr(dr("AddRefine1Name"))
                End If
                ' CDbl throws if the column holds text that is not a number. DBNull columns are
                ' skipped and leave the property at its default.
                If IsDBNull(dr("AddRefine1Qty")) = False Then
                    .AddRefine1Qty = CDbl(dr("AddRefine1Qty"))
                End If
                If IsDBNull(dr("AddRefine1UnitCost")) = False Then
                    .AddRefine1UnitCost = CDbl(dr("AddRefine1UnitCost"))
                End If
                If IsDBNull(dr("AddRefine2Name")) = False Then
                    .AddRefine2Name = CStr(dr("AddRefine2Name"))
                End If
                If IsDBNull(dr("AddRefine2Qty")) = False Then
                    .AddRefine2Qty = CDbl(dr("AddRefine2Qty"))
                End If
                If IsDBNull(dr("AddRefine2UnitCost")) = False Then
                    .AddRefine2UnitCost = CDbl(dr("AddRefine2UnitCost"))
                End If
                If IsDBNull(dr("AddRefine3Name")) = False Then
                    .AddRefine3Name = CStr(dr("AddRefine3Name"))
                End If
                If IsDBNull(dr("AddRefine3Qty")) = False Then
                    .AddRefine3Qty = CDbl(dr("AddRefine3Qty"))
                End If
                If IsDBNull(dr("AddRefine3UnitCost")) = False Then
                    .AddRefine3UnitCost = CDbl(dr("AddRefine3UnitCost"))
                End If
                If IsDBNull(dr("LumpSumRefine1Name")) = False Then
                    ' Lump-sum names and values follow the same DBNull rule. A row whose
                    ' LumpSumRefine1Value is Null leaves that property at its initial value rather
                    ' than setting it to 0.
                    .LumpSumRefine1Name = CStr(dr("LumpSumRefine1Name"))
                End If
                If IsDBNull(dr("LumpSumRefine1Value")) = False Then
                    .LumpSumRefine1Value = CDbl(dr("LumpSumRefine1Value"))
                End If
                If IsDBNull(dr("LumpSumRefine2Name")) = False Then
                    .LumpSumRefine2Name = CStr(dr("LumpSumRefine2Name"))
                End If
                If IsDBNull(dr("LumpSumRefine2Value")) = False Then
                    .LumpSumRefine2Value = CDbl(dr("LumpSumRefine2Value"))
                End If
            End With
        End If

        ' The reader is closed before the Return, so it no longer holds the connection when
        ' Finally closes it.
        dr.Close()

        Return theAdditionalAdjustments
        Finally
            ' The Return at the end of Try completes only after this Close runs. The object
            ' therefore reaches the caller with the connection already closed, and it holds values
            ' converted by CStr and CDbl, so it does not need the connection.
            dwellingDAOConnection.Close()
        End Try
    End Function

    ' get Additional Adjustments form server as part of the new publish to
    ' get a AdditionalAdjustment to display in the form
    Public Shared Function getAdditionalAdjustmentsFromServer(ByVal AssessmentID As String) As AdditionalAdjustments
        ' This opens its own connection from the "Server" string instead of using the local
        ' helper. The query name, parameter and columns are the same as in the local read, so both
        ' queries must return the same column names.
        Dim dwellingDAOConnection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        dwellingDAOConnection.Open()
        Try
        'Next create a command object
        Dim cmdgetAdjustments As OleDbCommand = New OleDbCommand("qryGetAdditionalAdjustments", dwellingDAOConnection)
        ' qryGetAdditionalAdjustments must also exist on the server database. If it does not,
        ' ExecuteReader throws and Finally still closes the connection.
        cmdgetAdjustments.CommandType = CommandType.StoredProcedure
        '------------------------------

        Dim AssessmentIDParam As New OleDbParameter
        With AssessmentIDParam
            .ParameterName = "AssessmentID"
            .Value = AssessmentID
        End With
        cmdgetAdjustments.Parameters.Add(AssessmentIDParam)

        Dim dr As OleDbDataReader = cmdgetAdjustments.ExecuteReader()
        ' As in the local read, an absent row still yields a new object that is never Nothing. A
        ' test for Nothing therefore never detects that no server row was found.
        Dim theAdditionalAdjustments As New AdditionalAdjustments
        '----------------
        If dr.Read() Then
            With theAdditionalAdjustments
                If IsDBNull(dr("AdditionalAdjustmentID")) = False Then
                    .AdditionalAdjustmentsID = CStr(dr("AdditionalAdjustmentID"))
                End If
                If IsDBNull(dr("AssessmentID")) = False Then
                    .AssessmentID = CStr(dr("AssessmentID"))
                End If
                If IsDBNull(dr("AddRefine1Name")) = False Then
                    .AddRefine1Name = CStr(dr("AddRefine1Name"))
                End If
                If IsDBNull(dr("AddRefine1Qty")) = False Then
                    .AddRefine1Qty = CDbl(dr("AddRefine1Qty"))
                End If
                If IsDBNull(dr("AddRefine1UnitCost")) = False Then
                    .AddRefine1UnitCost = CDbl(dr("AddRefine1UnitCost"))
                End If
                If IsDBNull(dr("AddRefine2Name")) = False Then
                    .AddRefine2Name = CStr(dr("AddRefine2Name"))
                End If
                If IsDBNull(dr("AddRefine2Qty")) = False Then
                    .AddRefine2Qty = CDbl(dr("AddRefine2Qty"))
                End If
                If IsDBNull(dr("AddRefine2UnitCost")) = False Then
                    .AddRefine2UnitCost = CDbl(dr("AddRefine2UnitCost"))
                End If
                If IsDBNull(dr("AddRefine3Name")) = False Then
                    .AddRefine3Name = CStr(dr("AddRefine3Name"))
                End If
                If IsDBNull(dr("AddRefine3Qty")) = False Then
                    .AddRefine3Qty = CDbl(dr("AddRefine3Qty"))
                End If
                If IsDBNull(dr("AddRefine3UnitCost")) = False Then
                    .AddRefine3UnitCost = CDbl(dr("AddRefine3UnitCost"))
                End If
                If IsDBNull(dr("LumpSumRefine1Name")) = False Then
                    .LumpSumRefine1Name = CStr(dr("LumpSumRefine1Name"))
                End If
                If IsDBNull(dr("LumpSumRefine1Value")) = False Then
                    .LumpSumRefine1Value = CDbl(dr("LumpSumRefine1Value"))
                End If
                If IsDBNull(dr("LumpSumRefine2Name")) = False Then
                    .LumpSumRefine2Name = CStr(dr("LumpSumRefine2Name"))
                End If
                If IsDBNull(dr("LumpSumRefine2Value")) = False Then
                    .LumpSumRefine2Value = CDbl(dr("LumpSumRefine2Value"))
                End If
            End With
        End If

        dr.Close()

        Return theAdditionalAdjustments
        Finally
            ' The connection is opened and closed within this call, so each server read uses a
            ' connection of its own.
            dwellingDAOConnection.Close()
        End Try
    End Function

    ' updates the addtional adjustments after the user makes any changes
    Public Shared Sub updAdditionalAdjustments(ByVal theAddAdjustments As AdditionalAdjustments)

        ' Only the row matched by AdditionalAdjustmentsID is updated. AssessmentID is not sent, so
        ' an update cannot move the row to another assessment.
        Dim myOleDbConnection1 As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        ' The update always runs against the "Local" connection string. This class has no update
        ' that targets "Server", so changes go to the local database only.
        myOleDbConnection1.Open()
        Try
        'Next create a command object
        Dim myOleDbCommand1 As OleDbCommand = New OleDbCommand("qryUpdAddAdjustments", myOleDbConnection1)
        ' qryUpdAddAdjustments receives the thirteen refinement values first and the ID last,
        ' fourteen values in all.
        myOleDbCommand1.CommandType = CommandType.StoredProcedure
        ' ---------------------------------------------------------------
        Dim AddRefine1NameParam As New OleDbParameter
        With AddRefine1NameParam
            .ParameterName = "AddRefine1Name"
            .Value = theAddAdjustments.AddRefine1Name
            ' Here Is Nothing is used, so only a missing name becomes "". An empty string is sent
            ' unchanged either way.
            If .Value Is Nothing Then
                .Value = ""
            End If
        End With
        ' Unlike the insert, the update's list starts with AddRefine1Name rather than the ID. The
        ' two queries keep different parameter orders, so a block order cannot be copied from one
        ' method to the other.
        myOleDbCommand1.Parameters.Add(AddRefine1NameParam)

        ' Quantities, unit costs and lump sums go to the update as they are, with none of the zero
        ' substitution done in the insert.
        Dim AddRefine1QtyParam As New OleDbParameter
        With AddRefine1QtyParam
            .ParameterName = "AddRefine1Qty"
            .Value = theAddAdjustments.AddRefine1Qty
        End With
        myOleDbCommand1.Parameters.Add(AddRefine1QtyParam)

        Dim AddRefine1UnitCostParam As New OleDbParameter
        With AddRefine1UnitCostParam
            .ParameterName = "AddRefine1UnitCost"
            .Value = theAddAdjustments.AddRefine1UnitCost
        End With
        myOleDbCommand1.Parameters.Add(AddRefine1UnitCostParam)

        Dim AddRefine2NameParam As New OleDbParameter
        With AddRefine2NameParam
            .ParameterName = "AddRefine2Name"
            .Value = theAddAdjustments.AddRefine2Name
            If .Value Is Nothing Then
                .Value = ""
            End If
        End With
        myOleDbCommand1.Parameters.Add(AddRefine2NameParam)

        Dim AddRefine2QtyParam As New OleDbParameter
        With AddRefine2QtyParam
            .ParameterName = "AddRefine2Qty"
            .Value = theAddAdjustments.AddRefine2Qty
        End With
        myOleDbCommand1.Parameters.Add(AddRefine2QtyParam)

        Dim AddRefine2UnitCostParam As New OleDbParameter
        With AddRefine2UnitCostParam
            .ParameterName = "AddRefine2UnitCost"
            .Value = theAddAdjustments.AddRefine2UnitCost
        End With
        myOleDbCommand1.Parameters.Add(AddRefine2UnitCostParam)

        Dim AddRefine3NameParam As New OleDbParameter
        With AddRefine3NameParam
            .ParameterName = "AddRefine3Name"
            .Value = theAddAdjustments.AddRefine3Name
            If .Value Is Nothing Then
                .Value = ""
            End If
        End With
        myOleDbCommand1.Parameters.Add(AddRefine3NameParam)

        Dim AddRefine3QtyParam As New OleDbParameter
        With AddRefine3QtyParam
            .ParameterName = "AddRefine3Qty"
            .Value = theAddAdjustments.AddRefine3Qty
        End With
        myOleDbCommand1.Parameters.Add(AddRefine3QtyParam)

        Dim AddRefine3UnitCostParam As New OleDbParameter
        With AddRefine3UnitCostParam
            .ParameterName = "AddRefine3UnitCost"
            .Value = theAddAdjustments.AddRefine3UnitCost
        End With
        myOleDbCommand1.Parameters.Add(AddRefine3UnitCostParam)

        Dim LumpSumRefine1NameParam As New OleDbParameter
        With LumpSumRefine1NameParam
            .ParameterName = "LumpSumRefine1Name"
            .Value = theAddAdjustments.LumpSumRefine1Name
            If .Value Is Nothing Then
                .Value = ""
            End If
        End With
        myOleDbCommand1.Parameters.Add(LumpSumRefine1NameParam)

        Dim LumpSumRefine1ValueParam As New OleDbParameter
        With LumpSumRefine1ValueParam
            .ParameterName = "LumpSumRefine1Value"
            ' A lump sum of 0 is written as 0, which is the same value the insert ends up sending,
            ' because the property value is passed straight through.
            .Value = theAddAdjustments.LumpSumRefine1Value
        End With
        myOleDbCommand1.Parameters.Add(LumpSumRefine1ValueParam)

        Dim LumpSumRefine2NameParam As New OleDbParameter
        With LumpSumRefine2NameParam
            .ParameterName = "LumpSumRefine2Name"
            .Value = theAddAdjustments.LumpSumRefine2Name
            If .Value Is Nothing Then
                .Value = ""
            End If
        End With
        myOleDbCommand1.Parameters.Add(LumpSumRefine2NameParam)

        Dim LumpSumRefine2ValueParam As New OleDbParameter
        With LumpSumRefine2ValueParam
            .ParameterName = "LumpSumRefine2Value"
            .Value = theAddAdjustments.LumpSumRefine2Value
        End With
        ' LumpSumRefine2Value is the last refinement value before the ID, so a new refinement
        ' field belongs between this block and the ID block.
        myOleDbCommand1.Parameters.Add(LumpSumRefine2ValueParam)

        ' The ID is added last to match the position of its parameter in qryUpdAddAdjustments.
        ' Moving this block shifts every value into the wrong field, because OLE DB matches
        ' parameters by position.
        Dim AdditionalAdjustmentIDParam As New OleDbParameter
        With AdditionalAdjustmentIDParam
            .ParameterName = "AdditionalAdjustmentID"
            ' The ID is the only key. If no row has this AdditionalAdjustmentsID, the query
            ' changes nothing, and since RecordsAffected is never read, the method returns without
            ' any sign that nothing was updated.
            .Value = theAddAdjustments.AdditionalAdjustmentsID
        End With
        myOleDbCommand1.Parameters.Add(AdditionalAdjustmentIDParam)


        '----------------------------------------------------------------
        Dim dr As OleDbDataReader = myOleDbCommand1.ExecuteReader()
        ' The reader is opened only so the update runs, and it is closed at once because an update
        ' returns no rows to read.
        dr.Close()
        Finally
            ' Close runs even when the update throws, for example when a value cannot be stored in
            ' its column, and the exception still passes to the caller.
            myOleDbConnection1.Close()
        End Try
    End Sub

End Class
