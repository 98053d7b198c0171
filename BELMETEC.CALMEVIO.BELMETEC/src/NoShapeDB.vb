' Reads and writes NoShape rows through named OleDb stored queries: each shared method gets a
' connection, binds its parameters and runs one query. The TheType string picks between a Property
' query and an Assessment query of the same shape, so one record layout serves both. Reads copy
' each non-null column into a fresh NoShape, and writes send the fields as parameters. Most
' methods use the Local connection string, the SQL Server region uses the Server one, and
' getAllNoShapes takes its connection from TheDataBaseConnection.
Imports System.Data.OleDb

Public Class NoShapeDB : Inherits DataAccess


    ''' <summary>
    ''' Looks up one NoShape by ID. A NoShape is returned even when no row matches, with every field
    ''' left at its default, so a miss cannot be detected by testing the result for Nothing.
    ''' </summary>
    Public Shared Function getNoShape(ByVal NoShapeID As String, ByVal TheType As String) As NoShape

        '***lookup the NoShape and return info***
        Dim info As NoShape, cn As OleDbConnection, cm As OleDbCommand
        Dim dr As OleDbDataReader, pr As OleDbParameter

        '*** connect to the db ***
        cn = New OleDbConnection(ConnectionString("Local"))
        ' Open runs before the Try, so a failed Open leaves nothing to close; from here on,
        ' Finally closes the connection even if the query throws.
        cn.Open()
        Try

        cm = New OleDbCommand()
        ' This is an exact, case-sensitive match: only "Property" selects the Property query, and
        ' any other value, for example "property" or Nothing, falls to the Assessment query.
        If TheType = "Property" Then
            cm.CommandText = "qryGetNoShape_Property"
            cm.Connection = cn
        Else
            cm.CommandText = "qryGetNoShape_Assessment"
            cm.Connection = cn
        End If
        cm.CommandType = CommandType.StoredProcedure
        pr = New OleDbParameter()
        ' OleDb binds stored-query parameters by position, not by ParameterName, so this value
        ' fills the query's first parameter whatever name is set here.
        pr.ParameterName = "NoShapeID"
        pr.Value = NoShapeID
        cm.Parameters.Add(pr)

        '*** execute the query ***
        dr = cm.ExecuteReader()
        info = New NoShape()
        ' Only the first row is read; any further rows for the same ID are ignored.
        If dr.Read() Then
            With info
                ' Each column is copied only when it is not DBNull, so a null column keeps the
                ' NoShape's default instead of failing the conversion.
                If Not IsDBNull(dr("NoShapeID")) Then .NoShapeID = dr("NoShapeID")
                If Not IsDBNull(dr("SquareFootID")) Then .SquareFootID = dr("SquareFootID")
                If Not IsDBNull(dr("TotalSqFt")) Then .TotalSqFt = dr("TotalSqFt")
                If Not IsDBNull(dr("Stories")) Then .Stories = dr("Stories")
                If Not IsDBNull(dr("Description")) Then .Description = dr("Description")
            End With
        End If
        dr.Close()
        Finally
            cn.Close()
        End Try

        Return info
    End Function

    ''' <summary>
    ''' Inserts one NoShape with the NoShapeID supplied by the caller. Parameters go in the order
    ''' NoShapeID, SquareFootID, TotalSqFt, Stories, Description, and that order must match the
    ''' chosen query's own parameter order because OleDb binds by position.
    ''' </summary>
    Public Shared Sub addNoShape(ByVal item As NoShape, ByVal TheType As String)

        '***add an item***
        Dim cn As OleDbConnection, cm As OleDbCommand, dr As OleDbDataReader
        Dim pr As OleDbParameter
        '*** connect to the db ***
        cn = New OleDbConnection(ConnectionString("Local"))
        cn.Open()
        Try
        cm = New OleDbCommand()
        If TheType = "Property" Then
            cm.CommandText = "qryAddNoShape_Property"
            cm.Connection = cn
        Else
            cm.CommandText = "qryAddNoShape_Assessment"
            cm.Connection = cn
        End If
        cm.CommandType = CommandType.StoredProcedure
        pr = New OleDbParameter()
        pr.ParameterName = "NoShapeID"
        pr.Value = item.NoShapeID
        cm.Parameters.Add(pr)
        pr = New OleDbParameter()
        pr.ParameterName = "SquareFootID"
        pr.Value = item.SquareFootID
        cm.Parameters.Add(pr)
        pr = New OleDbParameter()
        pr.ParameterName = "TotalSqFt"
        pr.Value = item.TotalSqFt
        cm.Parameters.Add(pr)
        pr = New OleDbParameter()
        pr.ParameterName = "Stories"
        pr.Value = item.Stories
        cm.Parameters.Add(pr)
        pr = New OleDbParameter()
        pr.ParameterName = "Description"
        pr.Value = item.Description
        cm.Parameters.Add(pr)
        ' The insert takes effect when the command runs; the returned reader is closed at once.
        dr = cm.ExecuteReader()
        dr.Close()
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Updates the size, story count and description of one NoShape. SquareFootID is not a
    ''' parameter, so this method cannot move a NoShape to another square-foot record.
    ''' </summary>
    Public Shared Sub updNoShape(ByVal NoShapeID As String, _
                               ByVal TotalSqFt As Double, _
                               ByVal Stories As Double, _
                               ByVal Description As String, _
                               ByVal TheType As String)

        Dim cn As OleDbConnection, cm As OleDbCommand, dr As OleDbDataReader
        Dim pr1 As OleDbParameter
        Dim pr2 As OleDbParameter
        Dim pr3 As OleDbParameter
        Dim pr4 As OleDbParameter

        '*** connect to the db ***
        cn = New OleDbConnection(ConnectionString("Local"))
        cn.Open()
        Try

        '*** set the stored procedure ***
        cm = New OleDbCommand()
        If TheType = "Property" Then
            cm.CommandText = "qryUpdNoShape_Property"
            cm.Connection = cn
        Else
            cm.CommandText = "qryUpdNoShape_Assessment"
            cm.Connection = cn
        End If
        cm.CommandType = CommandType.StoredProcedure

        '*** set any parameters ***
        pr1 = New OleDbParameter()
        pr1.ParameterName = "TotalSqFt"
        pr1.Value = TotalSqFt
        cm.Parameters.Add(pr1)
        pr2 = New OleDbParameter()
        pr2.ParameterName = "Stories"
        pr2.Value = Stories
        cm.Parameters.Add(pr2)
        pr3 = New OleDbParameter()
        pr3.ParameterName = "Description"
        pr3.Value = Description
        cm.Parameters.Add(pr3)
        pr4 = New OleDbParameter()
        pr4.ParameterName = "NoShapeID"
        pr4.Value = NoShapeID
        cm.Parameters.Add(pr4)

        '*** execute the query ***
        dr = cm.ExecuteReader()
        dr.Close()
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the NoShape with the given ID from the table that TheType selects.
    ''' </summary>
    Public Shared Sub delNoShape(ByVal NoShapeID As String, ByVal TheType As String)

        '***remove a NoShape***
        Dim cn As OleDbConnection, cm As OleDbCommand, dr As OleDbDataReader
        Dim pr As OleDbParameter

        '*** connect to the db ***
        cn = New OleDbConnection(ConnectionString("Local"))
        cn.Open()
        Try

        cm = New OleDbCommand()
        If TheType = "Property" Then
            cm.CommandText = "qryDelNoShape_Property"
            cm.Connection = cn
        Else
            cm.CommandText = "qryDelNoShape_Assessment"
            cm.Connection = cn
        End If
        cm.CommandType = CommandType.StoredProcedure
        pr = New OleDbParameter()
        pr.ParameterName = "NoShapeID"
        pr.Value = NoShapeID
        cm.Parameters.Add(pr)

        '*** execute the query ***
        dr = cm.ExecuteReader()
        Finally
        cn.Close()
        End Try
        dr.Close()
    End Sub

    ''' <summary>
    ''' Returns every NoShape of the given SquareFoot, one object per row in the query's order. When
    ''' no rows match, the result is an empty collection rather than Nothing. SquareFoot must not be
    ''' Nothing, because its SquareFootID is read to bind the parameter.
    ''' </summary>
    Public Shared Function getAllNoShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As NoShapeCollection

        '***return all NoShapes***
        Dim list As NoShapeCollection, item As NoShape, cn As OleDbConnection
        Dim cm As OleDbCommand, dr As OleDbDataReader, pr As OleDbParameter

        list = New NoShapeCollection()
        '*** connect to the db ***
        cn = New OleDbConnection
        ' Open is never called on this connection, so ExecuteReader needs it to arrive already
        ' open from TheDataBaseConnection.
        cn = TheDataBaseConnection.getLocalDatabaseConnection()
        Try

        cm = New OleDbCommand()
        If TheType = "Property" Then
            cm.CommandText = "qryGetAllNoShapes_Property"
            cm.Connection = cn
        Else
            cm.CommandText = "qryGetAllNoShapes_Assessment"
            cm.Connection = cn
        End If
        cm.CommandType = CommandType.StoredProcedure
        pr = New OleDbParameter()
        pr.ParameterName = "SquareFootID"
        pr.Value = SquareFoot.SquareFootID
        cm.Parameters.Add(pr)

        '*** execute the query ***
        dr = cm.ExecuteReader()
        While dr.Read()
            item = New NoShape()
            With item
                If Not IsDBNull(dr("NoShapeID")) Then .NoShapeID = dr("NoShapeID")
                If Not IsDBNull(dr("SquareFootID")) Then .SquareFootID = dr("SquareFootID")
                If Not IsDBNull(dr("TotalSqFt")) Then .TotalSqFt = dr("TotalSqFt")
                If Not IsDBNull(dr("Stories")) Then .Stories = dr("Stories")
                If Not IsDBNull(dr("Description")) Then .Description = dr("Description")
            End With
            list.add(item)
        End While
        Finally
        ' Only the reader is closed here; the connection stays as it came from
        ' TheDataBaseConnection.
        If dr IsNot Nothing Then dr.Close()
        End Try


        Return list

    End Function

#Region "SQL Server Specific"
    ''' <summary>
    ''' Performs the same read as getAllNoShapes, but against the Server connection string and with
    ''' its own connection opened and closed here. It uses the same query names, so the server must
    ''' provide queries with those names and columns.
    ''' </summary>
    Public Shared Function getAllNoShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As NoShapeCollection

        '***return all NoShapes***
        Dim list As NoShapeCollection, item As NoShape, cn As OleDbConnection
        Dim cm As OleDbCommand, dr As OleDbDataReader, pr As OleDbParameter

        list = New NoShapeCollection()
        '*** connect to the db ***
        cn = New OleDbConnection(ConnectionString("Server"))
        cn.Open()
        Try


        cm = New OleDbCommand()
        If TheType = "Property" Then
            cm.CommandText = "qryGetAllNoShapes_Property"
            cm.Connection = cn
        Else
            cm.CommandText = "qryGetAllNoShapes_Assessment"
            cm.Connection = cn
        End If
        cm.CommandType = CommandType.StoredProcedure
        pr = New OleDbParameter()
        pr.ParameterName = "SquareFootID"
        pr.Value = SquareFoot.SquareFootID
        cm.Parameters.Add(pr)

        '*** execute the query ***
        dr = cm.ExecuteReader()
        While dr.Read()
            item = New NoShape()
            With item
                If Not IsDBNull(dr("NoShapeID")) Then .NoShapeID = dr("NoShapeID")
                If Not IsDBNull(dr("SquareFootID")) Then .SquareFootID = dr("SquareFootID")
                If Not IsDBNull(dr("TotalSqFt")) Then .TotalSqFt = dr("TotalSqFt")
                If Not IsDBNull(dr("Stories")) Then .Stories = dr("Stories")
                If Not IsDBNull(dr("Description")) Then .Description = dr("Description")
            End With
            list.add(item)
        End While
        Finally
        ' dr is still Nothing if the query failed before the reader was created, which is why it
        ' is checked; the connection is closed in either case.
        If dr IsNot Nothing Then dr.Close()
        cn.Close()
        End Try

        Return list
    End Function

    ''' <summary>
    ''' Always inserts through the Property query on the server, with the same five positional
    ''' parameters as addNoShape.
    ''' </summary>
    Public Shared Sub AddNoShapeToAssignmentServer(ByVal item As NoShape)

        '***add an item***
        Dim cn As OleDbConnection, cm As OleDbCommand, dr As OleDbDataReader
        Dim pr As OleDbParameter
        '*** connect to the db ***
        cn = New OleDbConnection(ConnectionString("Server"))
        cn.Open()
        Try
        cm = New OleDbCommand()

        cm.CommandText = "qryAddNoShape_Property"
        cm.Connection = cn

        cm.CommandType = CommandType.StoredProcedure
        pr = New OleDbParameter()
        pr.ParameterName = "NoShapeID"
        pr.Value = item.NoShapeID
        cm.Parameters.Add(pr)
        pr = New OleDbParameter()
        pr.ParameterName = "SquareFootID"
        pr.Value = item.SquareFootID
        cm.Parameters.Add(pr)
        pr = New OleDbParameter()
        pr.ParameterName = "TotalSqFt"
        pr.Value = item.TotalSqFt
        cm.Parameters.Add(pr)
        pr = New OleDbParameter()
        pr.ParameterName = "Stories"
        pr.Value = item.Stories
        cm.Parameters.Add(pr)
        pr = New OleDbParameter()
        pr.ParameterName = "Description"
        pr.Value = item.Description
        cm.Parameters.Add(pr)
        dr = cm.ExecuteReader()
        dr.Close()
        Finally
        cn.Close()
        End Try

    End Sub
#End Region

End Class
