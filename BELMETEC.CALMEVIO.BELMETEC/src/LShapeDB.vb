' Moves L-shape measurements between LShape objects and database rows through named stored queries
' over OleDb. Each shared method builds its own command against either the "Local" or the "Server"
' connection string. A TheType of "Property" selects the _Property variant of each query, and any
' other value selects the _Assessment variant, so one set of methods serves both record sets.
' Reads copy each non-null column onto a fresh LShape, writes pass the shape's fields as
' parameters, and update and delete identify the row by LShapeID.
Imports System.Data.OleDb

''' <summary>
''' Every member is Shared, so the class keeps no state between calls. ConnectionString is reached
''' through the DataAccess base and is keyed here by "Local" or "Server".
''' </summary>
Public Class LShapeDB
    Inherits DataAccess
    ''' <summary>
    ''' Returns the single LShape whose LShapeID matches, read from the local database. If no row
    ''' matches, it returns a new, unfilled LShape rather than Nothing.
    ''' </summary>
    Public Shared Function getLShape(ByVal LShapeID As String, ByVal TheType As String) As LShape
        Dim ThisLShape As New LShape
        ' The connection is opened before the Try, so a failed Open throws without reaching the
        ' Finally. Once it is open, the Finally closes it even if the query or a column conversion
        ' throws.
        Dim DataConnection1 As New OleDbConnection(ConnectionString("Local"))
        DataConnection1.Open()
        Try
        Dim DataCommand1 As New OleDbCommand
        ' Only the exact value "Property" picks the property query. "Assessment", an empty string
        ' or Nothing all fall through to the assessment query.
        If TheType = "Property" Then
            DataCommand1.CommandText = "qryGetLShape_Property"
            DataCommand1.Connection = DataConnection1
        Else
            DataCommand1.CommandText = "qryGetLShape_Assessment"
            DataCommand1.Connection = DataConnection1
        End If
        ' With StoredProcedure, CommandText is taken as the name of a saved query rather than as
        ' SQL text.
        DataCommand1.CommandType = CommandType.StoredProcedure

        ' OleDb binds parameters by their position in the collection, not by ParameterName, so the
        ' one parameter here must line up with the query's single input.
        Dim DataParameter1 As New OleDbParameter
        DataParameter1.ParameterName = "LShapeID"
        DataParameter1.Value = LShapeID
        DataCommand1.Parameters.Add(DataParameter1)


        Dim DataReader1 As OleDbDataReader = DataCommand1.ExecuteReader()

        ' Only the first row is read. If several rows share an LShapeID, the rest are ignored.
        If DataReader1.Read Then
            With ThisLShape
                ' Each column is copied only when it is not DBNull, so a null leaves that property
                ' at whatever default LShape gives it. Values arrive as Object and are converted
                ' on assignment, so a column whose type does not fit its property throws here.
                If Not IsDBNull(DataReader1.Item("LShapeID")) Then .LShapeID = DataReader1.Item("LShapeID")
                If Not IsDBNull(DataReader1.Item("SquareFootID")) Then .SquareFootID = DataReader1.Item("SquareFootID")
                If Not IsDBNull(DataReader1.Item("LengthA")) Then .LengthA = DataReader1.Item("LengthA")
                If Not IsDBNull(DataReader1.Item("LengthB")) Then .LengthB = DataReader1.Item("LengthB")
                If Not IsDBNull(DataReader1.Item("LengthC")) Then .LengthC = DataReader1.Item("LengthC")
                If Not IsDBNull(DataReader1.Item("WidthA")) Then .WidthA = DataReader1.Item("WidthA")
                If Not IsDBNull(DataReader1.Item("WidthB")) Then .WidthB = DataReader1.Item("WidthB")
                If Not IsDBNull(DataReader1.Item("WidthC")) Then .WidthC = DataReader1.Item("WidthC")
                If Not IsDBNull(DataReader1.Item("StoriesA")) Then .StoriesA = DataReader1.Item("StoriesA")
                If Not IsDBNull(DataReader1.Item("StoriesB")) Then .StoriesB = DataReader1.Item("StoriesB")
                If Not IsDBNull(DataReader1.Item("DescriptionA")) Then .DescriptionA = DataReader1.Item("DescriptionA")
                If Not IsDBNull(DataReader1.Item("DescriptionB")) Then .DescriptionB = DataReader1.Item("DescriptionB")
            End With
        End If

        DataReader1.Close()
        Finally
        DataConnection1.Close()
        End Try

        ' Callers that need to tell a miss from a hit must inspect the returned object's fields,
        ' for example whether LShapeID was set, since no exception or Nothing signals a miss.
        Return ThisLShape
    End Function

    ''' <summary>
    ''' Inserts Item into the local property or assessment set, sending all twelve fields including
    ''' LShapeID, so the caller supplies the key rather than the database.
    ''' </summary>
    Public Shared Sub addLShape(ByVal Item As LShape, ByVal TheType As String)

        Dim DataConnection1 As New OleDbConnection(ConnectionString("Local"))
        DataConnection1.Open()
        Try
        Dim DataCommand1 As New OleDbCommand
        If TheType = "Property" Then
            DataCommand1.CommandText = "qryAddLShape_Property"
            DataCommand1.Connection = DataConnection1
        Else
            DataCommand1.CommandText = "qryAddLShape_Assessment"
            DataCommand1.Connection = DataConnection1
        End If
        DataCommand1.CommandType = CommandType.StoredProcedure

        ' The parameters are added in the order LShapeID, SquareFootID, lengths A to C, widths A
        ' to C, stories A and B, then descriptions A and B. Because OleDb matches by position,
        ' this order must stay aligned with the insert query's parameter order.
        Dim DataParameter1 As New OleDbParameter
        DataParameter1.ParameterName = "LShapeID"
        DataParameter1.Value = Item.LShapeID
        DataCommand1.Parameters.Add(DataParameter1)

        Dim DataParameter2 As New OleDbParameter
        DataParameter2.ParameterName = "SquareFootID"
        DataParameter2.Value = Item.SquareFootID
        DataCommand1.Parameters.Add(DataParameter2)

        Dim DataParameter3 As New OleDbParameter
        DataParameter3.ParameterName = "LengthA"
        DataParameter3.Value = Item.LengthA
        DataCommand1.Parameters.Add(DataParameter3)

        Dim DataParameter4 As New OleDbParameter
        DataParameter4.ParameterName = "LengthB"
        DataParameter4.Value = Item.LengthB
        DataCommand1.Parameters.Add(DataParameter4)

        Dim DataParameter5 As New OleDbParameter
        DataParameter5.ParameterName = "LengthC"
        DataParameter5.Value = Item.LengthC
        DataCommand1.Parameters.Add(DataParameter5)

        Dim DataParameter6 As New OleDbParameter
        DataParameter6.ParameterName = "WidthA"
        DataParameter6.Value = Item.WidthA
        DataCommand1.Parameters.Add(DataParameter6)

        Dim DataParameter7 As New OleDbParameter
        DataParameter7.ParameterName = "WidthB"
        DataParameter7.Value = Item.WidthB
        DataCommand1.Parameters.Add(DataParameter7)

        Dim DataParameter8 As New OleDbParameter
        DataParameter8.ParameterName = "WidthC"
        DataParameter8.Value = Item.WidthC
        DataCommand1.Parameters.Add(DataParameter8)

        Dim DataParameter9 As New OleDbParameter
        DataParameter9.ParameterName = "StoriesA"
        DataParameter9.Value = Item.StoriesA
        DataCommand1.Parameters.Add(DataParameter9)

        Dim DataParameter10 As New OleDbParameter
        DataParameter10.ParameterName = "StoriesB"
        DataParameter10.Value = Item.StoriesB
        DataCommand1.Parameters.Add(DataParameter10)

        Dim DataParameter11 As New OleDbParameter
        DataParameter11.ParameterName = "DescriptionA"
        DataParameter11.Value = Item.DescriptionA
        DataCommand1.Parameters.Add(DataParameter11)

        Dim DataParameter12 As New OleDbParameter
        DataParameter12.ParameterName = "DescriptionB"
        DataParameter12.Value = Item.DescriptionB
        DataCommand1.Parameters.Add(DataParameter12)

        ' ExecuteReader is used only to run the insert. No rows are expected, and the reader is
        ' closed straight away so the connection can be closed.
        Dim DataReader1 As OleDbDataReader = DataCommand1.ExecuteReader()

        DataReader1.Close()
        Finally
        DataConnection1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the measurements and descriptions of the local row identified by LShapeID.
    ''' SquareFootID is not sent, so this method cannot move a shape to another square-foot record.
    ''' </summary>
    Public Shared Sub updLShape(ByVal LShapeID As String, ByVal LengthA As Double, ByVal LengthB As Double, _
        ByVal LengthC As Double, ByVal WidthA As Double, ByVal WidthB As Double, ByVal WidthC As Double, _
        ByVal StoriesA As Double, ByVal StoriesB As Double, ByVal DescriptionA As String, ByVal DescriptionB As String, _
        ByVal TheType As String)
        Dim DataConnection1 As New OleDbConnection(ConnectionString("Local"))
        DataConnection1.Open()
        Try
        Dim DataCommand1 As New OleDbCommand
        If TheType = "Property" Then
            DataCommand1.CommandText = "qryUpdLShape_Property"
            DataCommand1.Connection = DataConnection1
        Else
            DataCommand1.CommandText = "qryUpdLShape_Assessment"
            DataCommand1.Connection = DataConnection1
        End If
        DataCommand1.CommandType = CommandType.StoredProcedure

        ' The ten value parameters come first and LShapeID is added last. This differs from
        ' addLShape, and because binding is positional, the order must match the update query,
        ' where the key presumably sits in its row filter after the assigned values.
        Dim DataParameter3 As New OleDbParameter
        DataParameter3.ParameterName = "LengthA"
        DataParameter3.Value = LengthA
        DataCommand1.Parameters.Add(DataParameter3)

        Dim DataParameter4 As New OleDbParameter
        DataParameter4.ParameterName = "LengthB"
        DataParameter4.Value = LengthB
        DataCommand1.Parameters.Add(DataParameter4)

        Dim DataParameter5 As New OleDbParameter
        DataParameter5.ParameterName = "LengthC"
        DataParameter5.Value = LengthC
        DataCommand1.Parameters.Add(DataParameter5)

        Dim DataParameter6 As New OleDbParameter
        DataParameter6.ParameterName = "WidthA"
        DataParameter6.Value = WidthA
        DataCommand1.Parameters.Add(DataParameter6)

        Dim DataParameter7 As New OleDbParameter
        DataParameter7.ParameterName = "WidthB"
        DataParameter7.Value = WidthB
        DataCommand1.Parameters.Add(DataParameter7)

        Dim DataParameter8 As New OleDbParameter
        DataParameter8.ParameterName = "WidthC"
        DataParameter8.Value = WidthC
        DataCommand1.Parameters.Add(DataParameter8)

        Dim DataParameter9 As New OleDbParameter
        DataParameter9.ParameterName = "StoriesA"
        DataParameter9.Value = StoriesA
        DataCommand1.Parameters.Add(DataParameter9)

        Dim DataParameter10 As New OleDbParameter
        DataParameter10.ParameterName = "StoriesB"
        DataParameter10.Value = StoriesB
        DataCommand1.Parameters.Add(DataParameter10)

        Dim DataParameter11 As New OleDbParameter
        DataParameter11.ParameterName = "DescriptionA"
        DataParameter11.Value = DescriptionA
        DataCommand1.Parameters.Add(DataParameter11)

        Dim DataParameter12 As New OleDbParameter
        DataParameter12.ParameterName = "DescriptionB"
        DataParameter12.Value = DescriptionB
        DataCommand1.Parameters.Add(DataParameter12)

        ' LShapeID is added after every value parameter. Moving it earlier would shift every value
        ' into the wrong slot, for example LengthA into the key position.
        Dim DataParameter2 As New OleDbParameter
        DataParameter2.ParameterName = "LShapeID"
        DataParameter2.Value = LShapeID
        DataCommand1.Parameters.Add(DataParameter2)

        Dim DataReader1 As OleDbDataReader = DataCommand1.ExecuteReader()

        DataReader1.Close()
        Finally
        DataConnection1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the local row with the given LShapeID from the property or assessment set. An ID
    ''' that matches nothing raises no error here.
    ''' </summary>
    Public Shared Sub delLShape(ByVal LShapeID As String, ByVal TheType As String)
        Dim DataConnection1 As New OleDbConnection(ConnectionString("Local"))
        DataConnection1.Open()
        Try
        Dim DataCommand1 As New OleDbCommand
        If TheType = "Property" Then
            DataCommand1.CommandText = "qryDelLShape_Property"
            DataCommand1.Connection = DataConnection1
        Else
            DataCommand1.CommandText = "qryDelLShape_Assessment"
            DataCommand1.Connection = DataConnection1
        End If
        DataCommand1.CommandType = CommandType.StoredProcedure

        Dim DataParameter2 As New OleDbParameter
        DataParameter2.ParameterName = "LShapeID"
        DataParameter2.Value = LShapeID
        DataCommand1.Parameters.Add(DataParameter2)

        ' The reader only serves to execute the delete and is closed at once.
        Dim DataReader1 As OleDbDataReader = DataCommand1.ExecuteReader()
        DataReader1.Close()
        Finally
        DataConnection1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Collects every local LShape belonging to the given SquareFoot, in the order the query
    ''' returns them. An empty collection means no rows matched.
    ''' </summary>
    Public Shared Function getAllLShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As LShapeCollection
        Dim Items As New LShapeCollection

        Dim DataConnection1 As New OleDbConnection
        ' The connection comes from TheDataBaseConnection.getLocalDatabaseConnection and replaces
        ' the one created on the line above. ExecuteReader further down needs this returned
        ' connection to already be open, since this method never calls Open.
        DataConnection1 = TheDataBaseConnection.getLocalDatabaseConnection()

        Dim DataCommand1 As New OleDbCommand
        If TheType = "Property" Then
            DataCommand1.CommandText = "qryGetAllLShapes_Property"
            DataCommand1.Connection = DataConnection1
        Else
            DataCommand1.CommandText = "qryGetAllLShapes_Assessment"
            DataCommand1.Connection = DataConnection1
        End If
        DataCommand1.CommandType = CommandType.StoredProcedure

        Dim DataParameter2 As New OleDbParameter
        DataParameter2.ParameterName = "SquareFootID"
        ' Only SquareFoot.SquareFootID is used, so a Nothing SquareFoot throws a
        ' NullReferenceException before any query runs.
        DataParameter2.Value = SquareFoot.SquareFootID
        DataCommand1.Parameters.Add(DataParameter2)

        Dim DataReader1 As OleDbDataReader = DataCommand1.ExecuteReader()

        Dim ThisLShape As LShape
        ' A new LShape is built for each row so that every entry in the collection is a separate
        ' object. Reusing one instance would leave the collection holding repeated references to
        ' the last row's values.
        While DataReader1.Read
            ThisLShape = New LShape
            With ThisLShape
                ' The same null-guarded copy as in getLShape. A null column leaves that property
                ' at its LShape default instead of failing.
                If Not IsDBNull(DataReader1.Item("LShapeID")) Then .LShapeID = DataReader1.Item("LShapeID")
                If Not IsDBNull(DataReader1.Item("SquareFootID")) Then .SquareFootID = DataReader1.Item("SquareFootID")
                If Not IsDBNull(DataReader1.Item("LengthA")) Then .LengthA = DataReader1.Item("LengthA")
                If Not IsDBNull(DataReader1.Item("LengthB")) Then .LengthB = DataReader1.Item("LengthB")
                If Not IsDBNull(DataReader1.Item("LengthC")) Then .LengthC = DataReader1.Item("LengthC")
                If Not IsDBNull(DataReader1.Item("WidthA")) Then .WidthA = DataReader1.Item("WidthA")
                If Not IsDBNull(DataReader1.Item("WidthB")) Then .WidthB = DataReader1.Item("WidthB")
                If Not IsDBNull(DataReader1.Item("WidthC")) Then .WidthC = DataReader1.Item("WidthC")
                If Not IsDBNull(DataReader1.Item("StoriesA")) Then .StoriesA = DataReader1.Item("StoriesA")
                If Not IsDBNull(DataReader1.Item("StoriesB")) Then .StoriesB = DataReader1.Item("StoriesB")
                If Not IsDBNull(DataReader1.Item("DescriptionA")) Then .DescriptionA = DataReader1.Item("DescriptionA")
                If Not IsDBNull(DataReader1.Item("DescriptionB")) Then .DescriptionB = DataReader1.Item("DescriptionB")
            End With
            Items.add(ThisLShape)
        End While
        DataReader1.Close()

        Return Items
    End Function

    ''' <summary>
    ''' Does the same work as getAllLShapes but reads through the "Server" connection string. It
    ''' opens and closes its own connection, which lets shapes held on the server be fetched for a
    ''' given SquareFoot and TheType.
    ''' </summary>
    Public Shared Function getAllLShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As LShapeCollection
        Dim Items As New LShapeCollection

        ' The Finally closes this server connection after the reader has been drained or an
        ' exception has been thrown. The collection is returned only after the connection is
        ' closed, which is fine because every row has already been copied into LShape objects.
        Dim DataConnection1 As New OleDbConnection(ConnectionString("Server"))
        DataConnection1.Open()
        Try

        Dim DataCommand1 As New OleDbCommand
        If TheType = "Property" Then
            DataCommand1.CommandText = "qryGetAllLShapes_Property"
            DataCommand1.Connection = DataConnection1
        Else
            DataCommand1.CommandText = "qryGetAllLShapes_Assessment"
            DataCommand1.Connection = DataConnection1
        End If
        DataCommand1.CommandType = CommandType.StoredProcedure

        Dim DataParameter2 As New OleDbParameter
        DataParameter2.ParameterName = "SquareFootID"
        DataParameter2.Value = SquareFoot.SquareFootID
        DataCommand1.Parameters.Add(DataParameter2)

        Dim DataReader1 As OleDbDataReader = DataCommand1.ExecuteReader()

        Dim ThisLShape As LShape
        While DataReader1.Read
            ThisLShape = New LShape
            With ThisLShape
                If Not IsDBNull(DataReader1.Item("LShapeID")) Then .LShapeID = DataReader1.Item("LShapeID")
                If Not IsDBNull(DataReader1.Item("SquareFootID")) Then .SquareFootID = DataReader1.Item("SquareFootID")
                If Not IsDBNull(DataReader1.Item("LengthA")) Then .LengthA = DataReader1.Item("LengthA")
                If Not IsDBNull(DataReader1.Item("LengthB")) Then .LengthB = DataReader1.Item("LengthB")
                If Not IsDBNull(DataReader1.Item("LengthC")) Then .LengthC = DataReader1.Item("LengthC")
                If Not IsDBNull(DataReader1.Item("WidthA")) Then .WidthA = DataReader1.Item("WidthA")
                If Not IsDBNull(DataReader1.Item("WidthB")) Then .WidthB = DataReader1.Item("WidthB")
                If Not IsDBNull(DataReader1.Item("WidthC")) Then .WidthC = DataReader1.Item("WidthC")
                If Not IsDBNull(DataReader1.Item("StoriesA")) Then .StoriesA = DataReader1.Item("StoriesA")
                If Not IsDBNull(DataReader1.Item("StoriesB")) Then .StoriesB = DataReader1.Item("StoriesB")
                If Not IsDBNull(DataReader1.Item("DescriptionA")) Then .DescriptionA = DataReader1.Item("DescriptionA")
                If Not IsDBNull(DataReader1.Item("DescriptionB")) Then .DescriptionB = DataReader1.Item("DescriptionB")
            End With
            Items.add(ThisLShape)
        End While
        DataReader1.Close()
        Finally
        DataConnection1.Close()
        End Try

        Return Items
    End Function

    ''' <summary>
    ''' Inserts Item into the server's property set. TheType is not a parameter, so this method
    ''' always uses the property query regardless of where the shape was read from.
    ''' </summary>
    Public Shared Sub AddLShapeToAssignmentServer(ByVal Item As LShape)

        Dim DataConnection1 As New OleDbConnection(ConnectionString("Server"))
        DataConnection1.Open()
        Try
        Dim DataCommand1 As New OleDbCommand

        ' The property insert query is fixed here with no assessment branch, unlike addLShape.
        DataCommand1.CommandText = "qryAddLShape_Property"
        DataCommand1.Connection = DataConnection1

        DataCommand1.CommandType = CommandType.StoredProcedure

        ' The parameter list and its order match addLShape exactly, so the server query must
        ' accept the same twelve positional inputs as the local one.
        Dim DataParameter1 As New OleDbParameter
        DataParameter1.ParameterName = "LShapeID"
        DataParameter1.Value = Item.LShapeID
        DataCommand1.Parameters.Add(DataParameter1)

        Dim DataParameter2 As New OleDbParameter
        DataParameter2.ParameterName = "SquareFootID"
        DataParameter2.Value = Item.SquareFootID
        DataCommand1.Parameters.Add(DataParameter2)

        Dim DataParameter3 As New OleDbParameter
        DataParameter3.ParameterName = "LengthA"
        DataParameter3.Value = Item.LengthA
        DataCommand1.Parameters.Add(DataParameter3)

        Dim DataParameter4 As New OleDbParameter
        DataParameter4.ParameterName = "LengthB"
        DataParameter4.Value = Item.LengthB
        DataCommand1.Parameters.Add(DataParameter4)

        Dim DataParameter5 As New OleDbParameter
        DataParameter5.ParameterName = "LengthC"
        DataParameter5.Value = Item.LengthC
        DataCommand1.Parameters.Add(DataParameter5)

        Dim DataParameter6 As New OleDbParameter
        DataParameter6.ParameterName = "WidthA"
        DataParameter6.Value = Item.WidthA
        DataCommand1.Parameters.Add(DataParameter6)

        Dim DataParameter7 As New OleDbParameter
        DataParameter7.ParameterName = "WidthB"
        DataParameter7.Value = Item.WidthB
        DataCommand1.Parameters.Add(DataParameter7)

        Dim DataParameter8 As New OleDbParameter
        DataParameter8.ParameterName = "WidthC"
        DataParameter8.Value = Item.WidthC
        DataCommand1.Parameters.Add(DataParameter8)

        Dim DataParameter9 As New OleDbParameter
        DataParameter9.ParameterName = "StoriesA"
        DataParameter9.Value = Item.StoriesA
        DataCommand1.Parameters.Add(DataParameter9)

        Dim DataParameter10 As New OleDbParameter
        DataParameter10.ParameterName = "StoriesB"
        DataParameter10.Value = Item.StoriesB
        DataCommand1.Parameters.Add(DataParameter10)

        Dim DataParameter11 As New OleDbParameter
        DataParameter11.ParameterName = "DescriptionA"
        DataParameter11.Value = Item.DescriptionA
        DataCommand1.Parameters.Add(DataParameter11)

        Dim DataParameter12 As New OleDbParameter
        DataParameter12.ParameterName = "DescriptionB"
        DataParameter12.Value = Item.DescriptionB
        DataCommand1.Parameters.Add(DataParameter12)

        ' The reader just runs the server-side insert and is closed immediately. The Finally then
        ' releases the server connection even if the insert throws.
        Dim DataReader1 As OleDbDataReader = DataCommand1.ExecuteReader()

        DataReader1.Close()
        Finally
        DataConnection1.Close()
        End Try
    End Sub

End Class
