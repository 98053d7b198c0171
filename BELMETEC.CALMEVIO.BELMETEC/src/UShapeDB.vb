' Reads and writes U-shape measurement rows through OleDb saved queries, with one Shared method
' per operation, so callers never handle a connection or command themselves. Every method except
' AddUShapeToAssignmentServer takes a TheType string. A value of exactly "Property" picks the
' _Property query, and any other value picks the _Assessment one, so the same UShape fields map
' onto two parallel sets of queries. getUShape, addUShape, updUShape and delUShape use the
' connection built from ConnectionString("Local"), getAllUShapes uses the one from
' TheDataBaseConnection.getLocalDatabaseConnection, and getAllUShapesFromServer and
' AddUShapeToAssignmentServer use ConnectionString("Server"). Reads copy each non-null column into
' a new UShape, mapping the InnerTri columns onto the Inner properties, and both add methods send
' the same nineteen values back as parameters in a fixed order.
Option Strict Off
Imports System.Data.OleDb

''' <summary>
''' Holds no fields of its own and every member is Shared, so callers use it without creating an
''' instance and nothing is carried from one call to the next.
''' </summary>
Public Class UShapeDB
    Inherits DataAccess

    ''' <summary>
    ''' Looks up one U-shape by UShapeID in the local database. If the query returns no row, the
    ''' result is still a new UShape rather than Nothing, with every property left at the default
    ''' UShape gives it, so a missing row and an empty row look the same to the caller.
    ''' </summary>
    Public Shared Function getUShape(ByVal UShapeID As String, ByVal TheType As String) As UShape
        Dim localConnection As New OleDbConnection(ConnectionString("Local"))
        ' The connection is opened before the Try, so the Finally below only ever closes a
        ' connection that Open succeeded on.
        localConnection.Open()

        Dim cmdGetUShapeFromLocal As New OleDbCommand
        ' Any value other than exactly "Property", including an empty string or Nothing, falls
        ' through to the assessment query.
        If TheType = "Property" Then
            cmdGetUShapeFromLocal.CommandText = "qryGetUShape_Property"
            cmdGetUShapeFromLocal.Connection = localConnection
        Else
            cmdGetUShapeFromLocal.CommandText = "qryGetUShape_Assessment"
            cmdGetUShapeFromLocal.Connection = localConnection
        End If

        ' StoredProcedure makes the provider call the named saved query instead of treating
        ' CommandText as an SQL statement.
        cmdGetUShapeFromLocal.CommandType = CommandType.StoredProcedure

        ' OleDb matches parameters to the query by the order they are added, not by ParameterName,
        ' so the query must take UShapeID as its first parameter and the name here only aids
        ' reading.
        Dim UShapeID_LocalParam As New OleDbParameter
        UShapeID_LocalParam.ParameterName = "UShapeID"
        UShapeID_LocalParam.Value = UShapeID
        cmdGetUShapeFromLocal.Parameters.Add(UShapeID_LocalParam)

        ' Starts as Nothing so the Finally can tell whether ExecuteReader got far enough to return
        ' a reader before trying to close it.
        Dim drUShape As OleDbDataReader = Nothing
        Try
            drUShape = cmdGetUShapeFromLocal.ExecuteReader

        Dim NewUShape As New UShape

        ' If rather than While: only the first matching row is copied, and any further rows with
        ' the same ID are ignored.
        If drUShape.Read Then
            With NewUShape
                ' Each column is copied only when it is not DBNull, so a null column leaves the
                ' property at its default instead of failing in CType. CType converts at run time,
                ' so a value that cannot become the target type throws here, and the Finally still
                ' closes the reader and connection.
                If Not IsDBNull(drUShape.Item("UShapeID")) Then .UShapeID = CType(drUShape.Item("UShapeID"), String)
                If Not IsDBNull(drUShape.Item("SquareFootID")) Then .SquareFootID = CType(drUShape.Item("SquareFootID"), String)
                If Not IsDBNull(drUShape.Item("LengthA")) Then .LengthA = CType(drUShape.Item("LengthA"), Double)
                If Not IsDBNull(drUShape.Item("LengthB")) Then .LengthB = CType(drUShape.Item("LengthB"), Double)
                If Not IsDBNull(drUShape.Item("LengthC")) Then .LengthC = CType(drUShape.Item("LengthC"), Double)
                If Not IsDBNull(drUShape.Item("LengthD")) Then .LengthD = CType(drUShape.Item("LengthD"), Double)
                If Not IsDBNull(drUShape.Item("WidthA")) Then .WidthA = CType(drUShape.Item("WidthA"), Double)
                If Not IsDBNull(drUShape.Item("WidthB")) Then .WidthB = CType(drUShape.Item("WidthB"), Double)
                If Not IsDBNull(drUShape.Item("WidthC")) Then .WidthC = CType(drUShape.Item("WidthC"), Double)
                If Not IsDBNull(drUShape.Item("WidthD")) Then .WidthD = CType(drUShape.Item("WidthD"), Double)
                If Not IsDBNull(drUShape.Item("StoriesA")) Then .StoriesA = CType(drUShape.Item("StoriesA"), Double)
                If Not IsDBNull(drUShape.Item("StoriesB")) Then .StoriesB = CType(drUShape.Item("StoriesB"), Double)
                If Not IsDBNull(drUShape.Item("StoriesC")) Then .StoriesC = CType(drUShape.Item("StoriesC"), Double)
                If Not IsDBNull(drUShape.Item("DescriptionA")) Then .DescriptionA = CType(drUShape.Item("DescriptionA"), String)
                If Not IsDBNull(drUShape.Item("DescriptionB")) Then .DescriptionB = CType(drUShape.Item("DescriptionB"), String)
                If Not IsDBNull(drUShape.Item("DescriptionC")) Then .DescriptionC = CType(drUShape.Item("DescriptionC"), String)
                ' The database columns are named InnerTri*, while UShape exposes them as
                ' InnerLength, InnerWidth and InnerStories. Every read and write method in this
                ' class uses the same pairing.
                If Not IsDBNull(drUShape.Item("InnerTriLength")) Then .InnerLength = CType(drUShape.Item("InnerTriLength"), Double)
                If Not IsDBNull(drUShape.Item("InnerTriWidth")) Then .InnerWidth = CType(drUShape.Item("InnerTriWidth"), Double)
                If Not IsDBNull(drUShape.Item("InnerTriStories")) Then .InnerStories = CType(drUShape.Item("InnerTriStories"), Double)

            End With
        End If

            ' Returning inside the Try still runs the Finally, so the reader and connection are
            ' both closed before the caller receives the object.
            Return NewUShape
        Finally
            ' The reader is closed before the connection it reads from, and only when
            ' ExecuteReader actually produced one.
            If Not drUShape Is Nothing Then drUShape.Close()
            localConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts one U-shape through the add query chosen by TheType, sending all nineteen UShape
    ''' values as parameters.
    ''' </summary>
    Public Shared Sub addUShape(ByVal Item As UShape, _
        ByVal TheType As String)

        Dim localConnection As New OleDbConnection(ConnectionString("Local"))
        localConnection.Open()
        Try

        Dim cmdAddUShape As New OleDbCommand
        If TheType = "Property" Then
            cmdAddUShape.CommandText = "qryAddUShape_Property"
            cmdAddUShape.Connection = localConnection
        Else
            cmdAddUShape.CommandText = "qryAddUShape_Assessment"
            cmdAddUShape.Connection = localConnection
        End If


        cmdAddUShape.CommandType = CommandType.StoredProcedure

        ' These nineteen parameters are bound by position, so their order must match the parameter
        ' order of both qryAddUShape_Property and qryAddUShape_Assessment. Renaming a
        ' ParameterName changes nothing, but swapping two Add calls would pass each value into the
        ' other's slot.
        Dim UShapeID_LocalParam As New OleDbParameter
        UShapeID_LocalParam.ParameterName = "UShapeID"
        UShapeID_LocalParam.Value = Item.UShapeID
        cmdAddUShape.Parameters.Add(UShapeID_LocalParam)

        ' SquareFootID is what links the U-shape to its square-foot record. It is the same value
        ' getAllUShapes and getAllUShapesFromServer filter on, so a shape added under one
        ' SquareFootID is listed only under that one.
        Dim SquareFootID_LocalParam As New OleDbParameter
        SquareFootID_LocalParam.ParameterName = "SquareFootID"
        SquareFootID_LocalParam.Value = Item.SquareFootID
        cmdAddUShape.Parameters.Add(SquareFootID_LocalParam)

        Dim LengthAParam As New OleDbParameter
        LengthAParam.ParameterName = "LengthA"
        LengthAParam.Value = Item.LengthA
        cmdAddUShape.Parameters.Add(LengthAParam)

        Dim LengthBParam As New OleDbParameter
        LengthBParam.ParameterName = "LengthB"
        LengthBParam.Value = Item.LengthB
        cmdAddUShape.Parameters.Add(LengthBParam)
        Dim LengthCParam As New OleDbParameter
        LengthCParam.ParameterName = "LengthC"
        LengthCParam.Value = Item.LengthC
        cmdAddUShape.Parameters.Add(LengthCParam)

        Dim LengthDParam As New OleDbParameter
        LengthDParam.ParameterName = "LengthD"
        LengthDParam.Value = Item.LengthD
        cmdAddUShape.Parameters.Add(LengthDParam)

        Dim WidthAParam As New OleDbParameter
        WidthAParam.ParameterName = "WidthA"
        WidthAParam.Value = Item.WidthA
        cmdAddUShape.Parameters.Add(WidthAParam)
        Dim WidthBParam As New OleDbParameter
        WidthBParam.ParameterName = "WidthB"
        WidthBParam.Value = Item.WidthB
        cmdAddUShape.Parameters.Add(WidthBParam)
        Dim WidthCParam As New OleDbParameter
        WidthCParam.ParameterName = "WidthC"
        WidthCParam.Value = Item.WidthC
        cmdAddUShape.Parameters.Add(WidthCParam)
        Dim WidthDParam As New OleDbParameter
        WidthDParam.ParameterName = "WidthD"
        WidthDParam.Value = Item.WidthD
        cmdAddUShape.Parameters.Add(WidthDParam)

        Dim StoriesAParam As New OleDbParameter
        StoriesAParam.ParameterName = "StoriesA"
        StoriesAParam.Value = Item.StoriesA
        cmdAddUShape.Parameters.Add(StoriesAParam)
        Dim StoriesBParam As New OleDbParameter
        StoriesBParam.ParameterName = "StoriesB"
        StoriesBParam.Value = Item.StoriesB
        cmdAddUShape.Parameters.Add(StoriesBParam)
        Dim StoriesCParam As New OleDbParameter
        StoriesCParam.ParameterName = "StoriesC"
        StoriesCParam.Value = Item.StoriesC
        cmdAddUShape.Parameters.Add(StoriesCParam)

        Dim DescriptionAParam As New OleDbParameter
        DescriptionAParam.ParameterName = "DescriptionA"
        DescriptionAParam.Value = Item.DescriptionA
        cmdAddUShape.Parameters.Add(DescriptionAParam)
        Dim DescriptionBParam As New OleDbParameter
        DescriptionBParam.ParameterName = "DescriptionB"
        DescriptionBParam.Value = Item.DescriptionB
        cmdAddUShape.Parameters.Add(DescriptionBParam)
        Dim DescriptionCParam As New OleDbParameter
        DescriptionCParam.ParameterName = "DescriptionC"
        DescriptionCParam.Value = Item.DescriptionC
        cmdAddUShape.Parameters.Add(DescriptionCParam)

        ' Item's Inner properties feed the InnerTri parameters, the same pairing getUShape uses
        ' when it reads the row back.
        Dim InnerTriLength_LocalParam As New OleDbParameter
        InnerTriLength_LocalParam.ParameterName = "InnerTriLength"
        InnerTriLength_LocalParam.Value = Item.InnerLength
        cmdAddUShape.Parameters.Add(InnerTriLength_LocalParam)

        Dim InnerTriWidth_LocalParam As New OleDbParameter
        InnerTriWidth_LocalParam.ParameterName = "InnerTriWidth"
        InnerTriWidth_LocalParam.Value = Item.InnerWidth
        cmdAddUShape.Parameters.Add(InnerTriWidth_LocalParam)

        Dim InnerTriStories_LocalParam As New OleDbParameter
        InnerTriStories_LocalParam.ParameterName = "InnerTriStories"
        InnerTriStories_LocalParam.Value = Item.InnerStories
        cmdAddUShape.Parameters.Add(InnerTriStories_LocalParam)

        ' Creating the reader is what runs the insert. Nothing is read from it, and it is closed
        ' right away so that the connection can be closed in the Finally.
        Dim drAddUShapeToLocal As OleDbDataReader = _
            cmdAddUShape.ExecuteReader

        drAddUShapeToLocal.Close()

        Finally
        ' Runs whether or not the insert succeeded. If the query throws, the reader was never
        ' created, the connection is still closed, and the exception then reaches the caller.
        localConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the stored U-shape whose ID is UShapeID, taking each field as a separate argument
    ''' instead of a UShape. SquareFootID is not among the values sent, so this method cannot change
    ''' which square-foot record a U-shape belongs to.
    ''' </summary>
    Public Shared Sub updUShape(ByVal UShapeID As String, ByVal LengthA As Double, _
        ByVal LengthB As Double, ByVal LengthC As Double, ByVal LengthD As Double, _
        ByVal WidthA As Double, ByVal WidthB As Double, ByVal WidthC As Double, _
        ByVal WidthD As Double, ByVal StoriesA As Double, ByVal StoriesB As Double, _
        ByVal StoriesC As Double, ByVal DescriptionA As String, ByVal DescriptionB As String, _
        ByVal DescriptionC As String, ByVal InnerLength As Double, ByVal InnerWidth As Double, _
        ByVal InnerStories As Double, ByVal TheType As String)

        Dim localConnection As New OleDbConnection(ConnectionString("Local"))
        localConnection.Open()
        Try

        Dim cmdUpdUShapeOnLocal As New OleDbCommand
        If TheType = "Property" Then
            cmdUpdUShapeOnLocal.CommandText = "qryUpdUShape_Property"
            cmdUpdUShapeOnLocal.Connection = localConnection
        Else
            cmdUpdUShapeOnLocal.CommandText = "qryUpdUShape_Assessment"
            cmdUpdUShapeOnLocal.Connection = localConnection
        End If

        cmdUpdUShapeOnLocal.CommandType = CommandType.StoredProcedure

        ' The value parameters come first and UShapeID comes last because binding is by position:
        ' the update queries must list their new values before the ID they filter on. Moving the
        ' ID parameter earlier would shift every value by one slot.
        Dim LengthA_LocalParam As New OleDbParameter
        LengthA_LocalParam.ParameterName = "LengthA"
        LengthA_LocalParam.Value = LengthA
        cmdUpdUShapeOnLocal.Parameters.Add(LengthA_LocalParam)
        Dim LengthB_LocalParam As New OleDbParameter
        LengthB_LocalParam.ParameterName = "LengthB"
        LengthB_LocalParam.Value = LengthB
        cmdUpdUShapeOnLocal.Parameters.Add(LengthB_LocalParam)
        Dim LengthC_LocalParam As New OleDbParameter
        LengthC_LocalParam.ParameterName = "LengthC"
        LengthC_LocalParam.Value = LengthC
        cmdUpdUShapeOnLocal.Parameters.Add(LengthC_LocalParam)
        Dim LengthD_LocalParam As New OleDbParameter
        LengthD_LocalParam.ParameterName = "LengthD"
        LengthD_LocalParam.Value = LengthD
        cmdUpdUShapeOnLocal.Parameters.Add(LengthD_LocalParam)
        Dim WidthA_LocalParam As New OleDbParameter
        WidthA_LocalParam.ParameterName = "WidthA"
        WidthA_LocalParam.Value = WidthA
        cmdUpdUShapeOnLocal.Parameters.Add(WidthA_LocalParam)
        Dim WidthB_LocalParam As New OleDbParameter
        WidthB_LocalParam.ParameterName = "WidthB"
        WidthB_LocalParam.Value = WidthB
        cmdUpdUShapeOnLocal.Parameters.Add(WidthB_LocalParam)
        Dim WidthC_LocalParam As New OleDbParameter
        WidthC_LocalParam.ParameterName = "WidthC"
        WidthC_LocalParam.Value = WidthC
        cmdUpdUShapeOnLocal.Parameters.Add(WidthC_LocalParam)
        Dim WidthD_LocalParam As New OleDbParameter
        WidthD_LocalParam.ParameterName = "WidthD"
        WidthD_LocalParam.Value = WidthD
        cmdUpdUShapeOnLocal.Parameters.Add(WidthD_LocalParam)
        Dim StoriesA_LocalParam As New OleDbParameter
        StoriesA_LocalParam.ParameterName = "StoriesA"
        StoriesA_LocalParam.Value = StoriesA
        cmdUpdUShapeOnLocal.Parameters.Add(StoriesA_LocalParam)
        Dim StoriesB_LocalParam As New OleDbParameter
        StoriesB_LocalParam.ParameterName = "StoriesB"
        StoriesB_LocalParam.Value = StoriesB
        cmdUpdUShapeOnLocal.Parameters.Add(StoriesB_LocalParam)
        Dim StoriesC_LocalParam As New OleDbParameter
        StoriesC_LocalParam.ParameterName = "StoriesC"
        StoriesC_LocalParam.Value = StoriesC
        cmdUpdUShapeOnLocal.Parameters.Add(StoriesC_LocalParam)
        Dim DescriptionA_LocalParam As New OleDbParameter
        DescriptionA_LocalParam.ParameterName = "DescriptionA"
        DescriptionA_LocalParam.Value = DescriptionA
        cmdUpdUShapeOnLocal.Parameters.Add(DescriptionA_LocalParam)
        Dim DescriptionB_LocalParam As New OleDbParameter
        DescriptionB_LocalParam.ParameterName = "DescriptionB"
        DescriptionB_LocalParam.Value = DescriptionB
        cmdUpdUShapeOnLocal.Parameters.Add(DescriptionB_LocalParam)
        Dim DescriptionC_LocalParam As New OleDbParameter
        DescriptionC_LocalParam.ParameterName = "DescriptionC"
        DescriptionC_LocalParam.Value = DescriptionC
        cmdUpdUShapeOnLocal.Parameters.Add(DescriptionC_LocalParam)

        ' The InnerLength, InnerWidth and InnerStories arguments go to the InnerTri parameters,
        ' matching the column names getUShape reads.
        Dim InnerTriLength_LocalParam As New OleDbParameter
        InnerTriLength_LocalParam.ParameterName = "InnerTriLength"
        InnerTriLength_LocalParam.Value = InnerLength
        cmdUpdUShapeOnLocal.Parameters.Add(InnerTriLength_LocalParam)

        Dim InnerTriWidth_LocalParam As New OleDbParameter
        InnerTriWidth_LocalParam.ParameterName = "InnerTriWidth"
        InnerTriWidth_LocalParam.Value = InnerWidth
        cmdUpdUShapeOnLocal.Parameters.Add(InnerTriWidth_LocalParam)

        Dim InnerTriStories_LocalParam As New OleDbParameter
        InnerTriStories_LocalParam.ParameterName = "InnerTriStories"
        InnerTriStories_LocalParam.Value = InnerStories
        cmdUpdUShapeOnLocal.Parameters.Add(InnerTriStories_LocalParam)

        Dim UShapeID_LocalParam As New OleDbParameter
        UShapeID_LocalParam.ParameterName = "UShapeID"
        UShapeID_LocalParam.Value = UShapeID
        cmdUpdUShapeOnLocal.Parameters.Add(UShapeID_LocalParam)

        ' As in addUShape, the update runs when the reader is created; the reader is closed at
        ' once without being read.
        Dim drUpdUShapeToLocal As OleDbDataReader = _
            cmdUpdUShapeOnLocal.ExecuteReader

        drUpdUShapeToLocal.Close()

        Finally
        localConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the U-shape with the given ID from the local database through the property or
    ''' assessment delete query chosen by TheType.
    ''' </summary>
    Public Shared Sub delUShape(ByVal UShapeID As String, _
        ByVal TheType As String)

        Dim localConnection As New OleDbConnection(ConnectionString("Local"))
        ' Declared outside the Try because it is closed only after the Try block has finished.
        Dim drDelUShapeFromLocal As OleDbDataReader
        localConnection.Open()
        Try

        Dim cmdDelUShapeFromLocal As New OleDbCommand
        If TheType = "Property" Then
            cmdDelUShapeFromLocal.CommandText = "qryDelUShape_Property"
            cmdDelUShapeFromLocal.Connection = localConnection
        Else
            cmdDelUShapeFromLocal.CommandText = "qryDelUShape_Assessment"
            cmdDelUShapeFromLocal.Connection = localConnection
        End If


        cmdDelUShapeFromLocal.CommandType = CommandType.StoredProcedure

        ' The ID is the delete query's only parameter.
        Dim UShapeID_LocalParam As New OleDbParameter
        UShapeID_LocalParam.ParameterName = "UShapeID"
        UShapeID_LocalParam.Value = UShapeID
        cmdDelUShapeFromLocal.Parameters.Add(UShapeID_LocalParam)

        ' The delete runs when the reader is created; nothing is read from it.
        drDelUShapeFromLocal = _
            cmdDelUShapeFromLocal.ExecuteReader

        Finally
        localConnection.Close()
        End Try
        drDelUShapeFromLocal.Close()
    End Sub

    ''' <summary>
    ''' Returns every U-shape tied to the given SquareFoot's ID in the local database, with one new
    ''' UShape per row in the order the query returns them. The collection is empty, not Nothing,
    ''' when no rows match. SquareFoot must not be Nothing, since its SquareFootID is read before
    ''' the query runs.
    ''' </summary>
    Public Shared Function getAllUShapes(ByVal SquareFoot As SquareFoot, _
        ByVal TheType As String) As UShapeCollection

        Dim colUShapes As New UShapeCollection

        'Local Database
        Dim localConnection As New OleDbConnection
        ' The instance created on the line above is replaced by the one returned here. This method
        ' never calls Open or Close on it, so the connection must already be open for
        ' ExecuteReader to work, and its lifetime stays with whatever provided it.
        localConnection = TheDataBaseConnection.getLocalDatabaseConnection


        Dim cmdGetAllUShapesFromLocal As New OleDbCommand
        If TheType = "Property" Then
            cmdGetAllUShapesFromLocal.CommandText = "qryGetAllUShapes_Property"
            cmdGetAllUShapesFromLocal.Connection = localConnection
        Else
            cmdGetAllUShapesFromLocal.CommandText = "qryGetAllUShapes_Assessment"
            cmdGetAllUShapesFromLocal.Connection = localConnection
        End If

        cmdGetAllUShapesFromLocal.CommandType = CommandType.StoredProcedure

        ' The SquareFootID filter is the query's only parameter, so every U-shape stored under
        ' that ID is returned.
        Dim SquareFootID_LocalParam As New OleDbParameter
        SquareFootID_LocalParam.ParameterName = "SquareFootID"
        SquareFootID_LocalParam.Value = SquareFoot.SquareFootID
        cmdGetAllUShapesFromLocal.Parameters.Add(SquareFootID_LocalParam)

        ' ExecuteReader runs before the Try, so if it throws there is no reader to close; the
        ' Finally guards only the reading loop.
        Dim drAllUShapes As OleDbDataReader = _
            cmdGetAllUShapesFromLocal.ExecuteReader
        Try

        Dim NewUShape As New UShape

        While drAllUShapes.Read
            ' Each row gets its own UShape. A column that is null in this row therefore stays at
            ' its default instead of keeping the previous row's value, and no two entries in the
            ' collection share one instance.
            NewUShape = New UShape
            With NewUShape
                If Not IsDBNull(drAllUShapes.Item("UShapeID")) Then .UShapeID = CType(drAllUShapes.Item("UShapeID"), String)
                If Not IsDBNull(drAllUShapes.Item("SquareFootID")) Then .SquareFootID = CType(drAllUShapes.Item("SquareFootID"), String)
                If Not IsDBNull(drAllUShapes.Item("LengthA")) Then .LengthA = CType(drAllUShapes.Item("LengthA"), Double)
                If Not IsDBNull(drAllUShapes.Item("LengthB")) Then .LengthB = CType(drAllUShapes.Item("LengthB"), Double)
                If Not IsDBNull(drAllUShapes.Item("LengthC")) Then .LengthC = CType(drAllUShapes.Item("LengthC"), Double)
                If Not IsDBNull(drAllUShapes.Item("LengthD")) Then .LengthD = CType(drAllUShapes.Item("LengthD"), Double)
                If Not IsDBNull(drAllUShapes.Item("WidthA")) Then .WidthA = CType(drAllUShapes.Item("WidthA"), Double)
                If Not IsDBNull(drAllUShapes.Item("WidthB")) Then .WidthB = CType(drAllUShapes.Item("WidthB"), Double)
                If Not IsDBNull(drAllUShapes.Item("WidthC")) Then .WidthC = CType(drAllUShapes.Item("WidthC"), Double)
                If Not IsDBNull(drAllUShapes.Item("WidthD")) Then .WidthD = CType(drAllUShapes.Item("WidthD"), Double)
                If Not IsDBNull(drAllUShapes.Item("StoriesA")) Then .StoriesA = CType(drAllUShapes.Item("StoriesA"), Double)
                If Not IsDBNull(drAllUShapes.Item("StoriesB")) Then .StoriesB = CType(drAllUShapes.Item("StoriesB"), Double)
                If Not IsDBNull(drAllUShapes.Item("StoriesC")) Then .StoriesC = CType(drAllUShapes.Item("StoriesC"), Double)
                If Not IsDBNull(drAllUShapes.Item("DescriptionA")) Then .DescriptionA = CType(drAllUShapes.Item("DescriptionA"), String)
                If Not IsDBNull(drAllUShapes.Item("DescriptionB")) Then .DescriptionB = CType(drAllUShapes.Item("DescriptionB"), String)
                If Not IsDBNull(drAllUShapes.Item("DescriptionC")) Then .DescriptionC = CType(drAllUShapes.Item("DescriptionC"), String)
                If Not IsDBNull(drAllUShapes.Item("InnerTriLength")) Then .InnerLength = CType(drAllUShapes.Item("InnerTriLength"), Double)
                If Not IsDBNull(drAllUShapes.Item("InnerTriWidth")) Then .InnerWidth = CType(drAllUShapes.Item("InnerTriWidth"), Double)
                If Not IsDBNull(drAllUShapes.Item("InnerTriStories")) Then .InnerStories = CType(drAllUShapes.Item("InnerTriStories"), Double)

            End With

            ' Rows are appended in the order the reader yields them.
            colUShapes.add(NewUShape)
        End While

        Finally
        ' Closes the reader even if a conversion fails partway through. In that case the exception
        ' propagates, and the partly filled collection is never returned.
        drAllUShapes.Close()
        End Try
        Return colUShapes
    End Function

    ''' <summary>
    ''' Uses the same query names and row mapping as getAllUShapes, but against the server
    ''' connection, which this method opens and closes itself. Because the same qryGetAllUShapes_*
    ''' names are called on both databases, each database needs queries by those names that return
    ''' the same columns.
    ''' </summary>
    Public Shared Function getAllUShapesFromServer(ByVal SquareFoot As SquareFoot, _
        ByVal TheType As String) As UShapeCollection
        Dim colUShapes As New UShapeCollection

        Dim serverConnection As New OleDbConnection(ConnectionString("Server"))
        ' Opened before the Try, so the Finally only closes a connection that actually opened.
        serverConnection.Open()

        Dim cmdGetAllUShapesFromServer As New OleDbCommand
        If TheType = "Property" Then
            cmdGetAllUShapesFromServer.CommandText = "qryGetAllUShapes_Property"
            cmdGetAllUShapesFromServer.Connection = serverConnection
        Else
            cmdGetAllUShapesFromServer.CommandText = "qryGetAllUShapes_Assessment"
            cmdGetAllUShapesFromServer.Connection = serverConnection
        End If


        cmdGetAllUShapesFromServer.CommandType = CommandType.StoredProcedure

        Dim SquareFootID_ServerParam As New OleDbParameter
        SquareFootID_ServerParam.ParameterName = "SquareFootID"
        SquareFootID_ServerParam.Value = SquareFoot.SquareFootID
        cmdGetAllUShapesFromServer.Parameters.Add(SquareFootID_ServerParam)

        ' Starts as Nothing so the Finally skips closing the reader when ExecuteReader throws.
        Dim drAllUShapes As OleDbDataReader = Nothing
        Try
            drAllUShapes = cmdGetAllUShapesFromServer.ExecuteReader

        Dim NewUShape As New UShape

        While drAllUShapes.Read
            ' A new instance per row, for the same reason as in getAllUShapes: null columns must
            ' not inherit the previous row's values.
            NewUShape = New UShape
            With NewUShape
                If Not IsDBNull(drAllUShapes.Item("UShapeID")) Then .UShapeID = CType(drAllUShapes.Item("UShapeID"), String)
                If Not IsDBNull(drAllUShapes.Item("SquareFootID")) Then .SquareFootID = CType(drAllUShapes.Item("SquareFootID"), String)
                If Not IsDBNull(drAllUShapes.Item("LengthA")) Then .LengthA = CType(drAllUShapes.Item("LengthA"), Double)
                If Not IsDBNull(drAllUShapes.Item("LengthB")) Then .LengthB = CType(drAllUShapes.Item("LengthB"), Double)
                If Not IsDBNull(drAllUShapes.Item("LengthC")) Then .LengthC = CType(drAllUShapes.Item("LengthC"), Double)
                If Not IsDBNull(drAllUShapes.Item("LengthD")) Then .LengthD = CType(drAllUShapes.Item("LengthD"), Double)
                If Not IsDBNull(drAllUShapes.Item("WidthA")) Then .WidthA = CType(drAllUShapes.Item("WidthA"), Double)
                If Not IsDBNull(drAllUShapes.Item("WidthB")) Then .WidthB = CType(drAllUShapes.Item("WidthB"), Double)
                If Not IsDBNull(drAllUShapes.Item("WidthC")) Then .WidthC = CType(drAllUShapes.Item("WidthC"), Double)
                If Not IsDBNull(drAllUShapes.Item("WidthD")) Then .WidthD = CType(drAllUShapes.Item("WidthD"), Double)
                If Not IsDBNull(drAllUShapes.Item("StoriesA")) Then .StoriesA = CType(drAllUShapes.Item("StoriesA"), Double)
                If Not IsDBNull(drAllUShapes.Item("StoriesB")) Then .StoriesB = CType(drAllUShapes.Item("StoriesB"), Double)
                If Not IsDBNull(drAllUShapes.Item("StoriesC")) Then .StoriesC = CType(drAllUShapes.Item("StoriesC"), Double)
                If Not IsDBNull(drAllUShapes.Item("DescriptionA")) Then .DescriptionA = CType(drAllUShapes.Item("DescriptionA"), String)
                If Not IsDBNull(drAllUShapes.Item("DescriptionB")) Then .DescriptionB = CType(drAllUShapes.Item("DescriptionB"), String)
                If Not IsDBNull(drAllUShapes.Item("DescriptionC")) Then .DescriptionC = CType(drAllUShapes.Item("DescriptionC"), String)
                If Not IsDBNull(drAllUShapes.Item("InnerTriLength")) Then .InnerLength = CType(drAllUShapes.Item("InnerTriLength"), Double)
                If Not IsDBNull(drAllUShapes.Item("InnerTriWidth")) Then .InnerWidth = CType(drAllUShapes.Item("InnerTriWidth"), Double)
                If Not IsDBNull(drAllUShapes.Item("InnerTriStories")) Then .InnerStories = CType(drAllUShapes.Item("InnerTriStories"), Double)

            End With
            colUShapes.add(NewUShape)
        End While

        Finally
            If Not drAllUShapes Is Nothing Then drAllUShapes.Close()
            ' The reader is closed first, then the connection, even when a row fails to convert.
            ' In that case the exception propagates and the partly built collection is lost.
            serverConnection.Close()
        End Try

        ' With no matching rows the loop never runs and the empty collection is returned.
        Return colUShapes
    End Function

    ''' <summary>
    ''' Inserts one U-shape into the server database. Unlike the other methods it takes no TheType,
    ''' so it has no assessment path. Parameters are added in the same order as in addUShape, and
    ''' that order must match the server query's parameter list.
    ''' </summary>
    Public Shared Sub AddUShapeToAssignmentServer(ByVal Item As UShape)
        Dim serverConnection As New OleDbConnection(ConnectionString("Server"))
        serverConnection.Open()
        Try

        Dim cmdAddUShape As New OleDbCommand
        ' A fixed query name: any UShape passed here goes through the property insert, whatever
        ' kind of record it came from.
        cmdAddUShape.CommandText = "qryAddUShape_Property"
        cmdAddUShape.Connection = serverConnection

        cmdAddUShape.CommandType = CommandType.StoredProcedure

        ' Bound by position like the local insert; UShapeID must be the query's first parameter.
        Dim UShapeID_ServerParam As New OleDbParameter
        UShapeID_ServerParam.ParameterName = "UShapeID"
        UShapeID_ServerParam.Value = Item.UShapeID
        cmdAddUShape.Parameters.Add(UShapeID_ServerParam)

        Dim SquareFootID_ServerParam As New OleDbParameter
        SquareFootID_ServerParam.ParameterName = "SquareFootID"
        SquareFootID_ServerParam.Value = Item.SquareFootID
        cmdAddUShape.Parameters.Add(SquareFootID_ServerParam)


        Dim LengthAParam As New OleDbParameter
        LengthAParam.ParameterName = "LengthA"
        LengthAParam.Value = Item.LengthA
        cmdAddUShape.Parameters.Add(LengthAParam)

        Dim LengthBParam As New OleDbParameter
        LengthBParam.ParameterName = "LengthB"
        LengthBParam.Value = Item.LengthB
        cmdAddUShape.Parameters.Add(LengthBParam)
        Dim LengthCParam As New OleDbParameter
        LengthCParam.ParameterName = "LengthC"
        LengthCParam.Value = Item.LengthC
        cmdAddUShape.Parameters.Add(LengthCParam)

        Dim LengthDParam As New OleDbParameter
        LengthDParam.ParameterName = "LengthD"
        LengthDParam.Value = Item.LengthD
        cmdAddUShape.Parameters.Add(LengthDParam)

        Dim WidthAParam As New OleDbParameter
        WidthAParam.ParameterName = "WidthA"
        WidthAParam.Value = Item.WidthA
        cmdAddUShape.Parameters.Add(WidthAParam)
        Dim WidthBParam As New OleDbParameter
        WidthBParam.ParameterName = "WidthB"
        WidthBParam.Value = Item.WidthB
        cmdAddUShape.Parameters.Add(WidthBParam)
        Dim WidthCParam As New OleDbParameter
        WidthCParam.ParameterName = "WidthC"
        WidthCParam.Value = Item.WidthC
        cmdAddUShape.Parameters.Add(WidthCParam)
        Dim WidthDParam As New OleDbParameter
        WidthDParam.ParameterName = "WidthD"
        WidthDParam.Value = Item.WidthD
        cmdAddUShape.Parameters.Add(WidthDParam)

        Dim StoriesAParam As New OleDbParameter
        StoriesAParam.ParameterName = "StoriesA"
        StoriesAParam.Value = Item.StoriesA
        cmdAddUShape.Parameters.Add(StoriesAParam)
        Dim StoriesBParam As New OleDbParameter
        StoriesBParam.ParameterName = "StoriesB"
        StoriesBParam.Value = Item.StoriesB
        cmdAddUShape.Parameters.Add(StoriesBParam)
        Dim StoriesCParam As New OleDbParameter
        StoriesCParam.ParameterName = "StoriesC"
        StoriesCParam.Value = Item.StoriesC
        cmdAddUShape.Parameters.Add(StoriesCParam)

        Dim DescriptionAParam As New OleDbParameter
        DescriptionAParam.ParameterName = "DescriptionA"
        DescriptionAParam.Value = Item.DescriptionA
        cmdAddUShape.Parameters.Add(DescriptionAParam)
        Dim DescriptionBParam As New OleDbParameter
        DescriptionBParam.ParameterName = "DescriptionB"
        DescriptionBParam.Value = Item.DescriptionB
        cmdAddUShape.Parameters.Add(DescriptionBParam)
        Dim DescriptionCParam As New OleDbParameter
        DescriptionCParam.ParameterName = "DescriptionC"
        DescriptionCParam.Value = Item.DescriptionC
        cmdAddUShape.Parameters.Add(DescriptionCParam)

        ' The Inner properties map onto the InnerTri parameters here too, so rows written to the
        ' server read back through getAllUShapesFromServer with the same pairing.
        Dim InnerTriLength_ServerParam As New OleDbParameter
        InnerTriLength_ServerParam.ParameterName = "InnerTriLength"
        InnerTriLength_ServerParam.Value = Item.InnerLength
        cmdAddUShape.Parameters.Add(InnerTriLength_ServerParam)

        Dim InnerTriWidth_ServerParam As New OleDbParameter
        InnerTriWidth_ServerParam.ParameterName = "InnerTriWidth"
        InnerTriWidth_ServerParam.Value = Item.InnerWidth
        cmdAddUShape.Parameters.Add(InnerTriWidth_ServerParam)

        Dim InnerTriStories_ServerParam As New OleDbParameter
        InnerTriStories_ServerParam.ParameterName = "InnerTriStories"
        InnerTriStories_ServerParam.Value = Item.InnerStories
        cmdAddUShape.Parameters.Add(InnerTriStories_ServerParam)

        ' Executing the reader performs the insert; it is closed straight away and nothing is read
        ' from it.
        Dim drAddUShapeToServer As OleDbDataReader = _
            cmdAddUShape.ExecuteReader

        drAddUShapeToServer.Close()
        Finally
        ' If the insert throws, the connection is still closed here before the exception reaches
        ' the caller.
        serverConnection.Close()
        End Try
    End Sub
End Class
