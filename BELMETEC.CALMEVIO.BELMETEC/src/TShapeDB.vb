' Moves T-shape records, each an ID, a square-foot ID, four lengths, four widths, three story
' counts and three descriptions, between TShape objects and an OLE DB database through named
' stored queries. Each shared method builds one OleDbCommand, picks the "_Property" or
' "_Assessment" query from its TheType string, adds parameters and runs the command with
' ExecuteReader. Read methods copy each non-null column onto a fresh TShape, and write methods
' send every field as a parameter. Most methods use ConnectionString("Local"), the two server
' methods use ConnectionString("Server"), and getAllTShapes takes whatever connection
' TheDataBaseConnection.getLocalDatabaseConnection returns.
Imports System.Data.OleDb


''' <summary>
''' Holds only shared methods and keeps no state between calls; every method creates its own command
''' and, except getAllTShapes, its own connection.
''' </summary>
Public Class TShapeDB : Inherits DataAccess

    ''' <summary>
    ''' Returns the T-shape whose ID matches TShapeID, reading from the property or assessment query
    ''' chosen by TheType; if the query returns no row, the result is a new TShape with none of its
    ''' fields set from the database.
    ''' </summary>
    Public Shared Function getTShape(ByVal TShapeID As String, ByVal TheType As String) As TShape
        Dim aParam As OleDbParameter

        ' The connection is opened before the Try, so if Open throws there is nothing for the
        ' Finally to close and the exception goes straight to the caller.
        Dim cn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        cn.Open()
        Try

        Dim cmd As OleDbCommand = New OleDbCommand()
        ' Only the exact string "Property" selects the property query; any other value, including
        ' Nothing or an empty string, falls through to the assessment query.
        If TheType = "Property" Then
            cmd.CommandText = "qryGetTShape_Property"
            cmd.Connection = cn
        Else
            cmd.CommandText = "qryGetTShape_Assessment"
            cmd.Connection = cn
        End If
        cmd.CommandType = CommandType.StoredProcedure

        ' This is the only parameter, so its position is also the first placeholder the stored
        ' query expects.
        aParam = New OleDbParameter
        aParam.ParameterName = "TShapeID"
        aParam.Value = TShapeID
        cmd.Parameters.Add(aParam)

        Dim rdr As OleDbDataReader = cmd.ExecuteReader()

        Dim Item As New TShape
        With Item
            ' Only the first row is read; if the ID somehow matched several rows, the rest are
            ' ignored.
            If (rdr.Read) Then

                ' Each column is copied only when it is not DBNull, so a null column leaves that
                ' property at the value a new TShape starts with; for example, a row with LengthA
                ' 12.5 and a null WidthA sets LengthA to 12.5 and leaves WidthA untouched.
                If Not IsDBNull(rdr("TShapeID")) Then
                    ' The reader returns Object, and the value is converted to the property's type
                    ' on assignment, so a column whose value cannot convert throws here.
                    Item.TShapeID = rdr("TShapeID")
                End If
                If Not IsDBNull(rdr("SquareFootID")) Then
                    Item.SquareFootID = rdr("SquareFootID")
                End If
                If Not IsDBNull(rdr("LengthA")) Then
                    Item.LengthA = rdr("LengthA")
                End If
                If Not IsDBNull(rdr("LengthB")) Then
                    Item.LengthB = rdr("LengthB")
                End If
                If Not IsDBNull(rdr("LengthC")) Then
                    Item.LengthC = rdr("LengthC")
                End If
                If Not IsDBNull(rdr("LengthD")) Then
                    Item.LengthD = rdr("LengthD")
                End If
                If Not IsDBNull(rdr("WidthA")) Then
                    Item.WidthA = rdr("WidthA")
                End If
                If Not IsDBNull(rdr("WidthB")) Then
                    Item.WidthB = rdr("WidthB")
                End If
                If Not IsDBNull(rdr("WidthC")) Then
                    Item.WidthC = rdr("WidthC")
                End If
                If Not IsDBNull(rdr("WidthD")) Then
                    Item.WidthD = rdr("WidthD")
                End If
                If Not IsDBNull(rdr("StoriesA")) Then
                    Item.StoriesA = rdr("StoriesA")
                End If
                If Not IsDBNull(rdr("StoriesB")) Then
                    Item.StoriesB = rdr("StoriesB")
                End If
                If Not IsDBNull(rdr("StoriesC")) Then
                    Item.StoriesC = rdr("StoriesC")
                End If
                If Not IsDBNull(rdr("DescriptionA")) Then
                    Item.DescriptionA = rdr("DescriptionA")
                End If
                If Not IsDBNull(rdr("DescriptionB")) Then
                    Item.DescriptionB = rdr("DescriptionB")
                End If
                If Not IsDBNull(rdr("DescriptionC")) Then
                    Item.DescriptionC = rdr("DescriptionC")
                End If
            End If
        End With

        rdr.Close()

        ' The Finally below still runs after this Return, so the connection is closed before the
        ' caller receives the object.
        Return Item
        Finally
            cn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Inserts Item as one new row through the property or assessment add query; TheType selects
    ''' the query the same way as in getTShape.
    ''' </summary>
    Public Shared Sub addTShape(ByVal Item As TShape, ByVal TheType As String)
        ' insert a record into database
        Dim CN As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        CN.Open()
        Try

        Dim cmd As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            cmd.CommandText = "qryAddTShape_Property"
            cmd.Connection = CN
        Else
            cmd.CommandText = "qryAddTShape_Assessment"
            cmd.Connection = CN
        End If
        cmd.CommandType = CommandType.StoredProcedure

        ' OleDb binds parameters by position rather than by name, so the add order here, TShapeID,
        ' SquareFootID, lengths A to D, widths A to D, stories A to C, then descriptions A to C,
        ' must match the placeholder order of the add queries.
        Dim aParam As OleDbParameter
        aParam = New OleDbParameter
        aParam.ParameterName = "TShapeID"
        aParam.Value = Item.TShapeID
        cmd.Parameters.Add(aParam)

        Dim bParam As OleDbParameter
        bParam = New OleDbParameter
        bParam.ParameterName = "SquareFootID"
        bParam.Value = Item.SquareFootID
        cmd.Parameters.Add(bParam)

        Dim LengthA As OleDbParameter
        LengthA = New OleDbParameter
        LengthA.ParameterName = "LengthA"
        LengthA.Value = Item.LengthA
        cmd.Parameters.Add(LengthA)

        Dim LengthB As OleDbParameter
        LengthB = New OleDbParameter
        LengthB.ParameterName = "LengthB"
        LengthB.Value = Item.LengthB
        cmd.Parameters.Add(LengthB)

        Dim LengthC As OleDbParameter
        LengthC = New OleDbParameter
        LengthC.ParameterName = "LengthC"
        LengthC.Value = Item.LengthC
        cmd.Parameters.Add(LengthC)

        Dim LengthD As OleDbParameter
        LengthD = New OleDbParameter
        LengthD.ParameterName = "LengthD"
        LengthD.Value = Item.LengthD
        cmd.Parameters.Add(LengthD)

        Dim WidthA As OleDbParameter
        WidthA = New OleDbParameter
        WidthA.ParameterName = "WidthA"
        WidthA.Value = Item.WidthA
        cmd.Parameters.Add(WidthA)

        Dim WidthB As OleDbParameter
        WidthB = New OleDbParameter
        WidthB.ParameterName = "WidthB"
        WidthB.Value = Item.WidthB
        cmd.Parameters.Add(WidthB)

        Dim WidthC As OleDbParameter
        WidthC = New OleDbParameter
        WidthC.ParameterName = "WidthC"
        WidthC.Value = Item.WidthC
        cmd.Parameters.Add(WidthC)

        Dim WidthD As OleDbParameter
        WidthD = New OleDbParameter
        WidthD.ParameterName = "WidthD"
        WidthD.Value = Item.WidthD
        cmd.Parameters.Add(WidthD)

        Dim StoriesA As OleDbParameter
        StoriesA = New OleDbParameter
        StoriesA.ParameterName = "StoriesA"
        StoriesA.Value = Item.StoriesA
        cmd.Parameters.Add(StoriesA)

        Dim StoriesB As OleDbParameter
        StoriesB = New OleDbParameter
        StoriesB.ParameterName = "StoriesB"
        StoriesB.Value = Item.StoriesB
        cmd.Parameters.Add(StoriesB)

        Dim StoriesC As OleDbParameter
        StoriesC = New OleDbParameter
        StoriesC.ParameterName = "StoriesC"
        StoriesC.Value = Item.StoriesC
        cmd.Parameters.Add(StoriesC)

        Dim DescriptionA As OleDbParameter
        DescriptionA = New OleDbParameter
        DescriptionA.ParameterName = "DescriptionA"
        DescriptionA.Value = Item.DescriptionA
        cmd.Parameters.Add(DescriptionA)

        Dim DescriptionB As OleDbParameter
        DescriptionB = New OleDbParameter
        DescriptionB.ParameterName = "DescriptionB"
        DescriptionB.Value = Item.DescriptionB
        cmd.Parameters.Add(DescriptionB)

        Dim DescriptionC As OleDbParameter
        DescriptionC = New OleDbParameter
        DescriptionC.ParameterName = "DescriptionC"
        DescriptionC.Value = Item.DescriptionC
        cmd.Parameters.Add(DescriptionC)

        ' The insert takes effect when the command executes; the reader is opened only to run the
        ' query and is closed at once without reading.
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()

        rdr.Close()
        Finally
            CN.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites the stored lengths, widths, stories and descriptions of the row with TShapeID,
    ''' using loose values rather than a TShape; SquareFootID is not sent, so this method cannot
    ''' change it.
    ''' </summary>
    Public Shared Sub updTShape(ByVal TShapeID As String, ByVal LengthA As Double, ByVal LengthB As Double, ByVal LengthC As Double, _
                               ByVal LengthD As Double, ByVal WidthA As Double, ByVal WidthB As Double, _
                               ByVal WidthC As Double, ByVal WidthD As Double, ByVal StoriesA As Double, _
                               ByVal StoriesB As Double, ByVal StoriesC As Double, ByVal DescriptionA As String, _
                               ByVal DescriptionB As String, ByVal DescriptionC As String, ByVal TheType As String)

        ' update an existing record
        Dim CN As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        CN.Open()
        Try

        Dim cmd As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            cmd.CommandText = "qryUpdTShape_Property"
            cmd.Connection = CN
        Else
            cmd.CommandText = "qryUpdTShape_Assessment"
            cmd.Connection = CN
        End If
        cmd.CommandType = CommandType.StoredProcedure

        ' Because OleDb binds by position, the thirteen value parameters are added first in the
        ' order the update query lists them, and the ID comes last.
        Dim LA As OleDbParameter
        LA = New OleDbParameter
        LA.ParameterName = "LengthA"
        LA.Value = LengthA
        cmd.Parameters.Add(LA)

        Dim LB As OleDbParameter
        LB = New OleDbParameter
        LB.ParameterName = "LengthB"
        LB.Value = LengthB
        cmd.Parameters.Add(LB)

        Dim LC As OleDbParameter
        LC = New OleDbParameter
        LC.ParameterName = "LengthC"
        LC.Value = LengthC
        cmd.Parameters.Add(LC)

        Dim LD As OleDbParameter
        LD = New OleDbParameter
        LD.ParameterName = "LengthD"
        LD.Value = LengthD
        cmd.Parameters.Add(LD)

        Dim WA As OleDbParameter
        WA = New OleDbParameter
        WA.ParameterName = "WidthA"
        WA.Value = WidthA
        cmd.Parameters.Add(WA)

        Dim WB As OleDbParameter
        WB = New OleDbParameter
        WB.ParameterName = "WidthB"
        WB.Value = WidthB
        cmd.Parameters.Add(WB)

        Dim WC As OleDbParameter
        WC = New OleDbParameter
        WC.ParameterName = "WidthC"
        WC.Value = WidthC
        cmd.Parameters.Add(WC)

        Dim WD As OleDbParameter
        WD = New OleDbParameter
        WD.ParameterName = "WidthD"
        WD.Value = WidthD
        cmd.Parameters.Add(WD)

        Dim A As OleDbParameter
        A = New OleDbParameter
        A.ParameterName = "StoriesA"
        A.Value = StoriesA
        cmd.Parameters.Add(A)

        Dim B As OleDbParameter
        B = New OleDbParameter
        B.ParameterName = "StoriesB"
        B.Value = StoriesB
        cmd.Parameters.Add(B)

        Dim C As OleDbParameter
        C = New OleDbParameter
        C.ParameterName = "StoriesC"
        C.Value = StoriesC
        cmd.Parameters.Add(C)

        Dim DA As OleDbParameter
        DA = New OleDbParameter
        DA.ParameterName = "DescriptionA"
        DA.Value = DescriptionA
        cmd.Parameters.Add(DA)

        Dim DB As OleDbParameter
        DB = New OleDbParameter
        DB.ParameterName = "DescriptionB"
        DB.Value = DescriptionB
        cmd.Parameters.Add(DB)

        Dim DC As OleDbParameter
        DC = New OleDbParameter
        DC.ParameterName = "DescriptionC"
        DC.Value = DescriptionC
        cmd.Parameters.Add(DC)


        ' TShapeID is added after all the values, matching a query whose row-selecting condition
        ' follows the assigned fields; moving it earlier would shift every value into the wrong
        ' placeholder.
        Dim I As OleDbParameter
        I = New OleDbParameter
        I.ParameterName = "TShapeID"
        I.Value = TShapeID
        cmd.Parameters.Add(I)

        ' Executing the command performs the update; no rows are read back, so the caller gets no
        ' sign of whether any row matched the ID.
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()

        rdr.Close()
        Finally
        CN.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Removes the row with TShapeID through the property or assessment delete query chosen by
    ''' TheType.
    ''' </summary>
    Public Shared Sub delTShape(ByVal TShapeID As String, ByVal TheType As String)
        Dim aParam As OleDbParameter
        Dim rdr As OleDbDataReader

        Dim cn As OleDbConnection = New OleDbConnection(ConnectionString("Local"))
        cn.Open()
        Try
        Dim cmd As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            cmd.CommandText = "qryDelTShape_Property"
            cmd.Connection = cn
        Else
            cmd.CommandText = "qryDelTShape_Assessment"
            cmd.Connection = cn
        End If
        cmd.CommandType = CommandType.StoredProcedure

        aParam = New OleDbParameter
        aParam.ParameterName = "TShapeID"
        aParam.Value = TShapeID
        cmd.Parameters.Add(aParam)

        ' Running the delete query through ExecuteReader is what removes the row; the reader
        ' itself returns nothing that is used.
        rdr = cmd.ExecuteReader()
        Finally
        cn.Close()
        End Try
        ' This line runs only when the Try block finished without an exception, and by then the
        ' Finally has already closed the connection.
        rdr.Close()
    End Sub
    ''' <summary>
    ''' Returns every T-shape belonging to SquareFoot, read from the local database through the
    ''' property or assessment list query; a square foot with no shapes gives an empty collection.
    ''' </summary>
    Public Shared Function getAllTShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As TShapeCollection
        Dim shapes As New TShapeCollection

        Dim aParam As OleDbParameter

        ' The connection created here is replaced on the next line, so this method neither opens
        ' nor closes a connection and relies on getLocalDatabaseConnection for its state.
        Dim cn As New OleDbConnection
        cn = TheDataBaseConnection.getLocalDatabaseConnection
        Dim cmd As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            cmd.CommandText = "qryGetAllTShapes_Property"
            cmd.Connection = cn
        Else
            cmd.CommandText = "qryGetAllTShapes_Assessment"
            cmd.Connection = cn
        End If

        cmd.CommandType = CommandType.StoredProcedure

        aParam = New OleDbParameter
        aParam.ParameterName = "SquareFootID"
        ' Only SquareFoot.SquareFootID is used, so passing Nothing for SquareFoot throws a
        ' NullReferenceException before the query runs.
        aParam.Value = SquareFoot.SquareFootID
        cmd.Parameters.Add(aParam)

        ' The reader is created before the Try, so the Finally only guards the reading loop; if
        ' ExecuteReader throws, there is no reader to close.
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        Try

        Dim Item As New TShape
        ' Each Read moves to the next row, and the loop ends when the rows run out, so the
        ' collection holds one entry per returned row, in the order the query returns them.
        While (rdr.Read)
            ' A fresh TShape is created for every row; reusing one object would make every
            ' collection entry point to the values of the last row.
            Item = New TShape
            With Item
                ' The same null rule as in getTShape applies here: a null column leaves that
                ' property at the value a new TShape starts with.
                If Not IsDBNull(rdr("TShapeID")) Then
                    Item.TShapeID = rdr("TShapeID")
                End If
                If Not IsDBNull(rdr("SquareFootID")) Then
                    Item.SquareFootID = rdr("SquareFootID")
                End If
                If Not IsDBNull(rdr("LengthA")) Then
                    Item.LengthA = rdr("LengthA")
                End If
                If Not IsDBNull(rdr("LengthB")) Then
                    Item.LengthB = rdr("LengthB")
                End If
                If Not IsDBNull(rdr("LengthC")) Then
                    Item.LengthC = rdr("LengthC")
                End If
                If Not IsDBNull(rdr("LengthD")) Then
                    Item.LengthD = rdr("LengthD")
                End If
                If Not IsDBNull(rdr("WidthA")) Then
                    Item.WidthA = rdr("WidthA")
                End If
                If Not IsDBNull(rdr("WidthB")) Then
                    Item.WidthB = rdr("WidthB")
                End If
                If Not IsDBNull(rdr("WidthC")) Then
                    Item.WidthC = rdr("WidthC")
                End If
                If Not IsDBNull(rdr("WidthD")) Then
                    Item.WidthD = rdr("WidthD")
                End If
                If Not IsDBNull(rdr("StoriesA")) Then
                    Item.StoriesA = rdr("StoriesA")
                End If
                If Not IsDBNull(rdr("StoriesB")) Then
                    Item.StoriesB = rdr("StoriesB")
                End If
                If Not IsDBNull(rdr("StoriesC")) Then
                    Item.StoriesC = rdr("StoriesC")
                End If
                If Not IsDBNull(rdr("DescriptionA")) Then
                    Item.DescriptionA = rdr("DescriptionA")
                End If
                If Not IsDBNull(rdr("DescriptionB")) Then
                    Item.DescriptionB = rdr("DescriptionB")
                End If
                If Not IsDBNull(rdr("DescriptionC")) Then
                    Item.DescriptionC = rdr("DescriptionC")
                End If

            End With
            ' The item is added after all its columns are copied, so the collection never holds a
            ' partly filled shape unless a conversion throws midway.
            shapes.add(Item)
        End While
        Finally
        ' The reader is closed even if a column conversion throws inside the loop; in that case
        ' the exception propagates and no collection is returned.
        rdr.Close()
        End Try
        Return shapes
    End Function

    ''' <summary>
    ''' Works like getAllTShapes but reads from the connection named "Server" and opens and closes
    ''' that connection itself.
    ''' </summary>
    Public Shared Function getAllTShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As TShapeCollection
        Dim shapes As New TShapeCollection

        Dim aParam As OleDbParameter

        ' The connection is opened before the Try, so a failed Open leaves nothing for the Finally
        ' to close.
        Dim cn As OleDbConnection = New OleDbConnection(ConnectionString("Server"))
        cn.Open()
        Try

        Dim cmd As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            cmd.CommandText = "qryGetAllTShapes_Property"
            cmd.Connection = cn
        Else
            cmd.CommandText = "qryGetAllTShapes_Assessment"
            cmd.Connection = cn
        End If

        cmd.CommandType = CommandType.StoredProcedure

        aParam = New OleDbParameter
        aParam.ParameterName = "SquareFootID"
        aParam.Value = SquareFoot.SquareFootID
        cmd.Parameters.Add(aParam)

        ' Unlike getAllTShapes, this reader is created inside the Try, so the connection is still
        ' closed if the query fails.
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()

        Dim Item As New TShape
        While (rdr.Read)
            ' A new object per row keeps the collection entries independent of one another.
            Item = New TShape
            With Item
                If Not IsDBNull(rdr("TShapeID")) Then
                    Item.TShapeID = rdr("TShapeID")
                End If
                If Not IsDBNull(rdr("SquareFootID")) Then
                    Item.SquareFootID = rdr("SquareFootID")
                End If
                If Not IsDBNull(rdr("LengthA")) Then
                    Item.LengthA = rdr("LengthA")
                End If
                If Not IsDBNull(rdr("LengthB")) Then
                    Item.LengthB = rdr("LengthB")
                End If
                If Not IsDBNull(rdr("LengthC")) Then
                    Item.LengthC = rdr("LengthC")
                End If
                If Not IsDBNull(rdr("LengthD")) Then
                    Item.LengthD = rdr("LengthD")
                End If
                If Not IsDBNull(rdr("WidthA")) Then
                    Item.WidthA = rdr("WidthA")
                End If
                If Not IsDBNull(rdr("WidthB")) Then
                    Item.WidthB = rdr("WidthB")
                End If
                If Not IsDBNull(rdr("WidthC")) Then
                    Item.WidthC = rdr("WidthC")
                End If
                If Not IsDBNull(rdr("WidthD")) Then
                    Item.WidthD = rdr("WidthD")
                End If
                If Not IsDBNull(rdr("StoriesA")) Then
                    Item.StoriesA = rdr("StoriesA")
                End If
                If Not IsDBNull(rdr("StoriesB")) Then
                    Item.StoriesB = rdr("StoriesB")
                End If
                If Not IsDBNull(rdr("StoriesC")) Then
                    Item.StoriesC = rdr("StoriesC")
                End If
                If Not IsDBNull(rdr("DescriptionA")) Then
                    Item.DescriptionA = rdr("DescriptionA")
                End If
                If Not IsDBNull(rdr("DescriptionB")) Then
                    Item.DescriptionB = rdr("DescriptionB")
                End If
                If Not IsDBNull(rdr("DescriptionC")) Then
                    Item.DescriptionC = rdr("DescriptionC")
                End If
            End With
            shapes.add(Item)
        End While
        ' The reader is closed only when the loop ends normally; if an exception occurs, the
        ' connection close in the Finally is what remains.
        rdr.Close()
        Finally
            cn.Close()
        End Try
        Return shapes
    End Function

    ''' <summary>
    ''' Inserts Item on the server database and always uses the property add query, since this
    ''' method takes no TheType argument.
    ''' </summary>
    Public Shared Sub AddTShapeToAssignmentServer(ByVal Item As TShape)
        ' insert a record into database
        Dim CN As OleDbConnection = New OleDbConnection(ConnectionString("Server"))
        CN.Open()
        Try

        Dim cmd As OleDbCommand = New OleDbCommand()
        ' The query name is fixed, so assessment shapes sent through this method go to the
        ' property table's add query.
        cmd.CommandText = "qryAddTShape_Property"
        cmd.Connection = CN

        cmd.CommandType = CommandType.StoredProcedure

        ' The parameter order matches addTShape exactly, because OleDb binds by position and both
        ' methods call the same qryAddTShape_Property query.
        Dim aParam As OleDbParameter
        aParam = New OleDbParameter
        aParam.ParameterName = "TShapeID"
        aParam.Value = Item.TShapeID
        cmd.Parameters.Add(aParam)

        Dim bParam As OleDbParameter
        bParam = New OleDbParameter
        bParam.ParameterName = "SquareFootID"
        bParam.Value = Item.SquareFootID
        cmd.Parameters.Add(bParam)

        Dim LengthA As OleDbParameter
        LengthA = New OleDbParameter
        LengthA.ParameterName = "LengthA"
        LengthA.Value = Item.LengthA
        cmd.Parameters.Add(LengthA)

        Dim LengthB As OleDbParameter
        LengthB = New OleDbParameter
        LengthB.ParameterName = "LengthB"
        LengthB.Value = Item.LengthB
        cmd.Parameters.Add(LengthB)

        Dim LengthC As OleDbParameter
        LengthC = New OleDbParameter
        LengthC.ParameterName = "LengthC"
        LengthC.Value = Item.LengthC
        cmd.Parameters.Add(LengthC)

        Dim LengthD As OleDbParameter
        LengthD = New OleDbParameter
        LengthD.ParameterName = "LengthD"
        LengthD.Value = Item.LengthD
        cmd.Parameters.Add(LengthD)

        Dim WidthA As OleDbParameter
        WidthA = New OleDbParameter
        WidthA.ParameterName = "WidthA"
        WidthA.Value = Item.WidthA
        cmd.Parameters.Add(WidthA)

        Dim WidthB As OleDbParameter
        WidthB = New OleDbParameter
        WidthB.ParameterName = "WidthB"
        WidthB.Value = Item.WidthB
        cmd.Parameters.Add(WidthB)

        Dim WidthC As OleDbParameter
        WidthC = New OleDbParameter
        WidthC.ParameterName = "WidthC"
        WidthC.Value = Item.WidthC
        cmd.Parameters.Add(WidthC)

        Dim WidthD As OleDbParameter
        WidthD = New OleDbParameter
        WidthD.ParameterName = "WidthD"
        WidthD.Value = Item.WidthD
        cmd.Parameters.Add(WidthD)

        Dim StoriesA As OleDbParameter
        StoriesA = New OleDbParameter
        StoriesA.ParameterName = "StoriesA"
        StoriesA.Value = Item.StoriesA
        cmd.Parameters.Add(StoriesA)

        Dim StoriesB As OleDbParameter
        StoriesB = New OleDbParameter
        StoriesB.ParameterName = "StoriesB"
        StoriesB.Value = Item.StoriesB
        cmd.Parameters.Add(StoriesB)

        Dim StoriesC As OleDbParameter
        StoriesC = New OleDbParameter
        StoriesC.ParameterName = "StoriesC"
        StoriesC.Value = Item.StoriesC
        cmd.Parameters.Add(StoriesC)

        Dim DescriptionA As OleDbParameter
        DescriptionA = New OleDbParameter
        DescriptionA.ParameterName = "DescriptionA"
        DescriptionA.Value = Item.DescriptionA
        cmd.Parameters.Add(DescriptionA)

        Dim DescriptionB As OleDbParameter
        DescriptionB = New OleDbParameter
        DescriptionB.ParameterName = "DescriptionB"
        DescriptionB.Value = Item.DescriptionB
        cmd.Parameters.Add(DescriptionB)

        Dim DescriptionC As OleDbParameter
        DescriptionC = New OleDbParameter
        DescriptionC.ParameterName = "DescriptionC"
        DescriptionC.Value = Item.DescriptionC
        cmd.Parameters.Add(DescriptionC)

        ' Executing the command performs the insert; if the ID already exists, any error the
        ' database raises propagates to the caller after the Finally closes the connection.
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()

        rdr.Close()
        Finally
        CN.Close()
        End Try
    End Sub

End Class
