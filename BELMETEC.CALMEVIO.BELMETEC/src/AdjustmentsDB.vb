' Reads and writes adjustments records through the qryAddAdjustments, qryUpdAdjustments and
' qryGetAllAdjustmentsByPropertyID stored procedures over OleDb. Each operation has a local and a
' server form that differ only in how the connection is obtained. Writers copy every Adjustments
' property into a command parameter, run the command, and close the reader and the connection in a
' Finally block. The add path replaces any zero ID with 1, while the update path sends values
' unchanged. Readers return the first matching row as an Adjustments built by its reader
' constructor, or an empty Adjustments when nothing matches.
Imports BELMETEC.CALMEVIO.DataBaseConnection
Imports System.Data.OleDB

Public Class AdjustmentsDB
    Inherits DataAccess

#Region " Update Stored Procedure "

    ''' <summary>
    ''' Overwrites the local record with every value from theAdjustments, including zeros, so any
    ''' field the caller left unset is written as 0 or Nothing.
    ''' </summary>
    Public Shared Sub UpdateAdjustments(ByVal theAdjustments As Adjustments)

        Dim AdjustmentsID As OleDBParameter
        Dim PropertyID As OleDBParameter
        Dim FoundationID As OleDBParameter
        Dim RoofingID As OleDBParameter
        Dim SuperstructureID As OleDBParameter
        Dim HVACID As OleDBParameter
        Dim ConveyanceID As OleDBParameter
        Dim SprinklerID As OleDBParameter
        Dim ExteriorFinishID As OleDBParameter
        Dim StoryID As OleDBParameter


        ' The connection opens before the Try, so an open failure propagates without any cleanup
        ' being needed; from here on the Finally block closes it.
        Dim AdjustmentsDBConnection As New OleDBConnection(ConnectionString("Local"))
        AdjustmentsDBConnection.Open()
        Dim AdjustmentsDBCommand As New OleDBCommand("qryUpdAdjustments", AdjustmentsDBConnection)

        ' OleDb matches parameters by position rather than by name, so the order of the
        ' Parameters.Add calls below must follow the parameter order of qryUpdAdjustments.
        ' Reordering these blocks would pass values into the wrong columns.
        AdjustmentsDBCommand.CommandType = CommandType.StoredProcedure

        ' The parameters carry no explicit type, so OleDb infers each one from its value: Integer
        ' for the ID fields and String for the two keys.
        FoundationID = New OleDBParameter
        FoundationID.ParameterName = "FoundationID"
        FoundationID.Value = theAdjustments.FoundationID
        AdjustmentsDBCommand.Parameters.Add(FoundationID)


        RoofingID = New OleDBParameter
        RoofingID.ParameterName = "RoofingID"
        RoofingID.Value = theAdjustments.RoofingID
        AdjustmentsDBCommand.Parameters.Add(RoofingID)

        HVACID = New OleDBParameter
        HVACID.ParameterName = "HVACID"
        HVACID.Value = theAdjustments.HVACID
        AdjustmentsDBCommand.Parameters.Add(HVACID)

        SuperstructureID = New OleDBParameter
        SuperstructureID.ParameterName = "SuperStructureID"
        SuperstructureID.Value = theAdjustments.SuperstructureID
        AdjustmentsDBCommand.Parameters.Add(SuperstructureID)

        ConveyanceID = New OleDBParameter
        ConveyanceID.ParameterName = "ConveyanceID"
        ConveyanceID.Value = theAdjustments.ConveyanceID
        AdjustmentsDBCommand.Parameters.Add(ConveyanceID)

        SprinklerID = New OleDBParameter
        SprinklerID.ParameterName = "SprinklerID"
        SprinklerID.Value = theAdjustments.SprinklerID
        AdjustmentsDBCommand.Parameters.Add(SprinklerID)

        ExteriorFinishID = New OleDBParameter
        ExteriorFinishID.ParameterName = "ExteriorFinishID"
        ExteriorFinishID.Value = theAdjustments.ExteriorFinishID
        AdjustmentsDBCommand.Parameters.Add(ExteriorFinishID)

        StoryID = New OleDBParameter
        StoryID.ParameterName = "StoryID"
        StoryID.Value = theAdjustments.StoryID
        AdjustmentsDBCommand.Parameters.Add(StoryID)

        ' PropertyID and AdjustmentsID are added last, after the eight IDs, which fits a query
        ' that sets the columns first and selects the row by key at the end.
        PropertyID = New OleDBParameter
        PropertyID.ParameterName = "PropertyID"
        PropertyID.Value = theAdjustments.PropertyID
        AdjustmentsDBCommand.Parameters.Add(PropertyID)


        AdjustmentsID = New OleDBParameter
        AdjustmentsID.ParameterName = "AdjustmentsID"
        AdjustmentsID.Value = theAdjustments.AdjustmentsID
        AdjustmentsDBCommand.Parameters.Add(AdjustmentsID)

        Dim MyOleDBDataReader As OleDBDataReader
        ' ExecuteReader runs the query and is closed at once without reading, so only the update's
        ' side effect matters. If the query throws, Finally still closes the connection.
        Try
            MyOleDBDataReader = AdjustmentsDBCommand.ExecuteReader
            MyOleDBDataReader.Close()
        Finally
            AdjustmentsDBConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Identical to UpdateAdjustments, with the same parameter order, except that it targets the
    ''' connection string keyed "Server".
    ''' </summary>
    Public Shared Sub UpdateAdjustmentsServer(ByVal theAdjustments As Adjustments)

        Dim AdjustmentsID As OleDBParameter
        Dim PropertyID As OleDBParameter
        Dim FoundationID As OleDBParameter
        Dim RoofingID As OleDBParameter
        Dim SuperstructureID As OleDBParameter
        Dim HVACID As OleDBParameter
        Dim ConveyanceID As OleDBParameter
        Dim SprinklerID As OleDBParameter
        Dim ExteriorFinishID As OleDBParameter
        Dim StoryID As OleDBParameter


        ' Opened outside the Try, so a failure here leaves nothing to close.
        Dim AdjustmentsDBConnection As New OleDBConnection(ConnectionString("Server"))
        AdjustmentsDBConnection.Open()
        Dim AdjustmentsDBCommand As New OleDBCommand("qryUpdAdjustments", AdjustmentsDBConnection)

        AdjustmentsDBCommand.CommandType = CommandType.StoredProcedure

        FoundationID = New OleDBParameter
        FoundationID.ParameterName = "FoundationID"
        FoundationID.Value = theAdjustments.FoundationID
        AdjustmentsDBCommand.Parameters.Add(FoundationID)


        RoofingID = New OleDBParameter
        RoofingID.ParameterName = "RoofingID"
        RoofingID.Value = theAdjustments.RoofingID
        AdjustmentsDBCommand.Parameters.Add(RoofingID)

        HVACID = New OleDBParameter
        HVACID.ParameterName = "HVACID"
        HVACID.Value = theAdjustments.HVACID
        AdjustmentsDBCommand.Parameters.Add(HVACID)

        SuperstructureID = New OleDBParameter
        SuperstructureID.ParameterName = "SuperStructureID"
        SuperstructureID.Value = theAdjustments.SuperstructureID
        AdjustmentsDBCommand.Parameters.Add(SuperstructureID)

        ConveyanceID = New OleDBParameter
        ConveyanceID.ParameterName = "ConveyanceID"
        ConveyanceID.Value = theAdjustments.ConveyanceID
        AdjustmentsDBCommand.Parameters.Add(ConveyanceID)

        SprinklerID = New OleDBParameter
        SprinklerID.ParameterName = "SprinklerID"
        SprinklerID.Value = theAdjustments.SprinklerID
        AdjustmentsDBCommand.Parameters.Add(SprinklerID)

        ExteriorFinishID = New OleDBParameter
        ExteriorFinishID.ParameterName = "ExteriorFinishID"
        ExteriorFinishID.Value = theAdjustments.ExteriorFinishID
        AdjustmentsDBCommand.Parameters.Add(ExteriorFinishID)

        StoryID = New OleDBParameter
        StoryID.ParameterName = "StoryID"
        StoryID.Value = theAdjustments.StoryID
        AdjustmentsDBCommand.Parameters.Add(StoryID)

        PropertyID = New OleDBParameter
        PropertyID.ParameterName = "PropertyID"
        PropertyID.Value = theAdjustments.PropertyID
        AdjustmentsDBCommand.Parameters.Add(PropertyID)


        AdjustmentsID = New OleDBParameter
        AdjustmentsID.ParameterName = "AdjustmentsID"
        AdjustmentsID.Value = theAdjustments.AdjustmentsID
        AdjustmentsDBCommand.Parameters.Add(AdjustmentsID)

        Dim MyOleDBDataReader As OleDBDataReader
        Try
            MyOleDBDataReader = AdjustmentsDBCommand.ExecuteReader
            MyOleDBDataReader.Close()
        Finally
            AdjustmentsDBConnection.Close()
        End Try

    End Sub

#End Region 'udpdate sp

#Region " Add Stored Procedure "
    ''' <summary>
    ''' Inserts a new local record. Here AdjustmentsID and PropertyID go first, not last as in the
    ''' update, so the order must follow qryAddAdjustments. Every integer ID that is 0 is sent as 1
    ''' so that the new record gets a non-zero default.
    ''' </summary>
    Public Shared Sub AddAdjustments(ByVal theAdjustments As Adjustments)

        Dim StoryID As OleDBParameter
        Dim ExteriorFinishID As OleDBParameter
        Dim AdjustmentsID As OleDBParameter
        Dim PropertyID As OleDBParameter
        Dim FoundationID As OleDBParameter
        Dim RoofingID As OleDBParameter
        Dim SuperstructureID As OleDBParameter
        Dim HVACID As OleDBParameter
        Dim ConveyanceID As OleDBParameter
        Dim SprinklerID As OleDBParameter


        Dim AdjustmentsDBConnection As New OleDBConnection(ConnectionString("Local"))
        AdjustmentsDBConnection.Open()
        Dim AdjustmentsDBCommand As New OleDBCommand("qryAddAdjustments", AdjustmentsDBConnection)

        ' Mark the Command as a SPROC
        AdjustmentsDBCommand.CommandType = CommandType.StoredProcedure

        ' This parameter name differs from the update path, but because binding is by position,
        ' its place first in the list is what matters.
        AdjustmentsID = New OleDBParameter
        AdjustmentsID.ParameterName = "AdjustmentID"
        AdjustmentsID.Value = theAdjustments.AdjustmentsID
        AdjustmentsDBCommand.Parameters.Add(AdjustmentsID)

        PropertyID = New OleDBParameter
        PropertyID.ParameterName = "PropertyID"
        PropertyID.Value = theAdjustments.PropertyID
        AdjustmentsDBCommand.Parameters.Add(PropertyID)

        'BUG 1365 Insert a Value of 1 if adjustment = 0 to 
        'Create a default Adjustment record 
        FoundationID = New OleDBParameter
        FoundationID.ParameterName = "FoundationID"
        FoundationID.Value = theAdjustments.FoundationID
        AdjustmentsDBCommand.Parameters.Add(FoundationID)
        ' The parameter is already in the collection, but the collection holds this same object,
        ' so changing Value after Add still reaches the command. For example, an unset
        ' FoundationID of 0 is sent as 1, while 5 is sent as 5. Negative values pass through
        ' unchanged.
        If FoundationID.Value = 0 Then
            FoundationID.Value = 1
        End If

        RoofingID = New OleDBParameter
        RoofingID.ParameterName = "RoofingID"
        RoofingID.Value = theAdjustments.RoofingID
        AdjustmentsDBCommand.Parameters.Add(RoofingID)
        ' The same zero-to-1 default applies to each of the remaining IDs, in the order they were
        ' added.
        If RoofingID.Value = 0 Then
            RoofingID.Value = 1
        End If

        SuperstructureID = New OleDBParameter
        SuperstructureID.ParameterName = "SuperStructureID"
        SuperstructureID.Value = theAdjustments.SuperstructureID
        AdjustmentsDBCommand.Parameters.Add(SuperstructureID)
        If SuperstructureID.Value = 0 Then
            SuperstructureID.Value = 1
        End If

        HVACID = New OleDBParameter
        HVACID.ParameterName = "HVACID"
        HVACID.Value = theAdjustments.HVACID
        AdjustmentsDBCommand.Parameters.Add(HVACID)
        If HVACID.Value = 0 Then
            HVACID.Value = 1
        End If

        ConveyanceID = New OleDBParameter
        ConveyanceID.ParameterName = "ConveyanceID"
        ConveyanceID.Value = theAdjustments.ConveyanceID
        AdjustmentsDBCommand.Parameters.Add(ConveyanceID)
        If ConveyanceID.Value = 0 Then
            ConveyanceID.Value = 1
        End If

        SprinklerID = New OleDBParameter
        SprinklerID.ParameterName = "SprinklerID"
        SprinklerID.Value = theAdjustments.SprinklerID
        AdjustmentsDBCommand.Parameters.Add(SprinklerID)
        If SprinklerID.Value = 0 Then
            SprinklerID.Value = 1
        End If

        ExteriorFinishID = New OleDBParameter
        ExteriorFinishID.ParameterName = "ExteriorFinishID"
        ExteriorFinishID.Value = theAdjustments.ExteriorFinishID
        AdjustmentsDBCommand.Parameters.Add(ExteriorFinishID)
        If ExteriorFinishID.Value = 0 Then
            ExteriorFinishID.Value = 1
        End If

        StoryID = New OleDBParameter
        StoryID.ParameterName = "StoryID"
        StoryID.Value = theAdjustments.StoryID
        AdjustmentsDBCommand.Parameters.Add(StoryID)
        If StoryID.Value = 0 Then
            StoryID.Value = 1
        End If

        Dim MyOleDBDataReader As OleDBDataReader

        Try
            ' The insert runs through ExecuteReader, and the reader is closed at once; the
            ' connection is closed in Finally even if the insert fails.
            MyOleDBDataReader = AdjustmentsDBCommand.ExecuteReader
            MyOleDBDataReader.Close()
        Finally
            AdjustmentsDBConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same as AddAdjustments, including the parameter order and the zero-to-1 defaults, but run
    ''' against the connection string keyed "Server".
    ''' </summary>
    Public Shared Sub AddAdjustmentsServer(ByVal theAdjustments As Adjustments)

        Dim StoryID As OleDBParameter
        Dim ExteriorFinishID As OleDBParameter
        Dim AdjustmentsID As OleDBParameter
        Dim PropertyID As OleDBParameter
        Dim FoundationID As OleDBParameter
        Dim RoofingID As OleDBParameter
        Dim SuperstructureID As OleDBParameter
        Dim HVACID As OleDBParameter
        Dim ConveyanceID As OleDBParameter
        Dim SprinklerID As OleDBParameter


        Dim AdjustmentsDBConnection As New OleDBConnection(ConnectionString("Server"))
        AdjustmentsDBConnection.Open()
        Dim AdjustmentsDBCommand As New OleDBCommand("qryAddAdjustments", AdjustmentsDBConnection)

        ' Mark the Command as a SPROC
        AdjustmentsDBCommand.CommandType = CommandType.StoredProcedure

        AdjustmentsID = New OleDBParameter
        AdjustmentsID.ParameterName = "AdjustmentID"
        AdjustmentsID.Value = theAdjustments.AdjustmentsID
        AdjustmentsDBCommand.Parameters.Add(AdjustmentsID)

        PropertyID = New OleDBParameter
        PropertyID.ParameterName = "PropertyID"
        PropertyID.Value = theAdjustments.PropertyID
        AdjustmentsDBCommand.Parameters.Add(PropertyID)

        'BUG 1365 Insert a Value of 1 if adjustment = 0 to 
        'Create a default Adjustment record 
        FoundationID = New OleDBParameter
        FoundationID.ParameterName = "FoundationID"
        FoundationID.Value = theAdjustments.FoundationID
        AdjustmentsDBCommand.Parameters.Add(FoundationID)
        ' The zero-to-1 default is applied here exactly as in the local add.
        If FoundationID.Value = 0 Then
            FoundationID.Value = 1
        End If

        RoofingID = New OleDBParameter
        RoofingID.ParameterName = "RoofingID"
        RoofingID.Value = theAdjustments.RoofingID
        AdjustmentsDBCommand.Parameters.Add(RoofingID)
        If RoofingID.Value = 0 Then
            RoofingID.Value = 1
        End If

        SuperstructureID = New OleDBParameter
        SuperstructureID.ParameterName = "SuperStructureID"
        SuperstructureID.Value = theAdjustments.SuperstructureID
        AdjustmentsDBCommand.Parameters.Add(SuperstructureID)
        If SuperstructureID.Value = 0 Then
            SuperstructureID.Value = 1
        End If

        HVACID = New OleDBParameter
        HVACID.ParameterName = "HVACID"
        HVACID.Value = theAdjustments.HVACID
        AdjustmentsDBCommand.Parameters.Add(HVACID)
        If HVACID.Value = 0 Then
            HVACID.Value = 1
        End If

        ConveyanceID = New OleDBParameter
        ConveyanceID.ParameterName = "ConveyanceID"
        ConveyanceID.Value = theAdjustments.ConveyanceID
        AdjustmentsDBCommand.Parameters.Add(ConveyanceID)
        If ConveyanceID.Value = 0 Then
            ConveyanceID.Value = 1
        End If

        SprinklerID = New OleDBParameter
        SprinklerID.ParameterName = "SprinklerID"
        SprinklerID.Value = theAdjustments.SprinklerID
        AdjustmentsDBCommand.Parameters.Add(SprinklerID)
        If SprinklerID.Value = 0 Then
            SprinklerID.Value = 1
        End If

        ExteriorFinishID = New OleDBParameter
        ExteriorFinishID.ParameterName = "ExteriorFinishID"
        ExteriorFinishID.Value = theAdjustments.ExteriorFinishID
        AdjustmentsDBCommand.Parameters.Add(ExteriorFinishID)
        If ExteriorFinishID.Value = 0 Then
            ExteriorFinishID.Value = 1
        End If

        StoryID = New OleDBParameter
        StoryID.ParameterName = "StoryID"
        StoryID.Value = theAdjustments.StoryID
        AdjustmentsDBCommand.Parameters.Add(StoryID)
        If StoryID.Value = 0 Then
            StoryID.Value = 1
        End If

        Dim MyOleDBDataReader As OleDBDataReader

        Try
            MyOleDBDataReader = AdjustmentsDBCommand.ExecuteReader
            MyOleDBDataReader.Close()
        Finally
            AdjustmentsDBConnection.Close()
        End Try

    End Sub

#End Region 'add sp

#Region " Query Stored Procedures "

    ''' <summary>
    ''' Looks up the local record for PropertyID and turns only the first matching row into an
    ''' Adjustments. Extra rows are ignored, and no match returns a default instance rather than
    ''' Nothing.
    ''' </summary>
    Public Shared Function getAllAdjustmentsByPropertyID(ByVal PropertyID As String) As Adjustments

        Dim PropertyIDParameter As OleDBParameter

        Dim AdjustmentsDBConnection As New OleDBConnection
        ' The connection comes from TheDataBaseConnection, which replaces the one just created.
        ' This method does not open it, so ExecuteReader succeeds only if
        ' getLocalDatabaseConnection returns it already open.
        AdjustmentsDBConnection = TheDataBaseConnection.getLocalDatabaseConnection
        Dim AdjustmentsDBCommand As New OleDBCommand("qryGetAllAdjustmentsByPropertyID", AdjustmentsDBConnection)

        AdjustmentsDBCommand.CommandType = CommandType.StoredProcedure

        PropertyIDParameter = New OleDBParameter
        PropertyIDParameter.ParameterName = "PropertyID"
        PropertyIDParameter.Value = PropertyID
        AdjustmentsDBCommand.Parameters.Add(PropertyIDParameter)

        Dim MyOleDBDataReader As OleDBDataReader
        ' ExecuteReader runs before the Try, so if it throws, there is no reader yet to close.
        MyOleDBDataReader = AdjustmentsDBCommand.ExecuteReader

        ' This default is returned when no row matches: zero IDs and Nothing keys, the same as a
        ' record whose columns are all null.
        Dim Adjustments As New Adjustments()

        Try
            ' Read moves to the first row; the reader constructor needs that current row, so it
            ' must come after a True result.
            If (MyOleDBDataReader.Read()) Then
                Dim Adjustment As New Adjustments(MyOleDBDataReader)

                Adjustments = Adjustment
            End If
        Finally
            MyOleDBDataReader.Close()
        End Try


        Return Adjustments ' Return the object to the client

    End Function

    ''' <summary>
    ''' Server form of the lookup. It opens its own connection from the "Server" key and closes it
    ''' with the reader once the first row is read.
    ''' </summary>
    Public Shared Function getAllAdjustmentsByPropertyIDFromServer(ByVal PropertyID As String) As Adjustments

        Dim PropertyIDParameter As OleDBParameter


        Dim AdjustmentsDBConnection As New OleDBConnection(ConnectionString("Server"))
        AdjustmentsDBConnection.Open()
        Dim AdjustmentsDBCommand As New OleDBCommand("qryGetAllAdjustmentsByPropertyID", AdjustmentsDBConnection)

        AdjustmentsDBCommand.CommandType = CommandType.StoredProcedure

        PropertyIDParameter = New OleDBParameter
        PropertyIDParameter.ParameterName = "PropertyID"
        PropertyIDParameter.Value = PropertyID
        AdjustmentsDBCommand.Parameters.Add(PropertyIDParameter)

        Dim MyOleDBDataReader As OleDBDataReader
        ' Runs outside the Try, so if it throws, the open connection is not reached by the Finally
        ' below.
        MyOleDBDataReader = AdjustmentsDBCommand.ExecuteReader

        Dim Adjustments As New Adjustments()

        Try
            If (MyOleDBDataReader.Read()) Then
                Dim Adjustment As New Adjustments(MyOleDBDataReader)

                Adjustments = Adjustment
            End If
        Finally
            ' The reader is closed before its connection.
            MyOleDBDataReader.Close()
            AdjustmentsDBConnection.Close()
        End Try


        ' The result is either the object built from the first row or the default instance, never
        ' Nothing.
        Return Adjustments ' Return the object to the client

    End Function
#End Region 'qry sp


End Class
