Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
''' <summary>
''' Import helpers built on DataAccess. Every member is Shared and opens its own OleDbConnection
''' from ConnectionString("Local"), so no connection or reader is shared between calls. Callers can
''' use the methods in any order.
''' </summary>
Public Class ImportUtility
    Inherits DataAccess

    ''' <summary>
    ''' Runs the caller's statement in str, then reads MAX(DepreciationID) from tblDepreciation on
    ''' the same connection and returns that value. If the MAX query yields no row, the result stays
    ''' 1. The seven get*ID functions below repeat this two-step pattern and differ only in the
    ''' table and column they read.
    ''' </summary>
    Public Shared Function getDepreID(ByVal str As String) As Integer
        Dim ID As Integer = 1
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        Try
        ' CommandBehavior.CloseConnection makes dr.Close also close the connection. The explicit
        ' Close and Open that follow reset it so the second query can run on the same object. The
        ' first reader is closed at once because only the statement's side effect matters.
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        connection.Close()
        connection.Open()
        str = "select MAX(DepreciationID) from tblDepreciation"
        cmd1 = New OleDbCommand(str, connection)
        dr = cmd1.ExecuteReader
        If (dr.Read) Then
            ' The value is the table's highest ID after the caller's statement has run. For
            ' example, if tblDepreciation then holds IDs 3, 7 and 12, the function returns 12
            ' whatever str did.
            ID = CInt(dr.Item(0))
        End If
        Finally
            connection.Close()
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' Same pattern as getDepreID: runs str, then returns MAX(OutputSummaryID) from
    ''' tblOutputSummary, or 1 when no row comes back.
    ''' </summary>
    Public Shared Function getOutputSummaryID(ByVal str As String) As Integer
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand

        Dim ID As Integer = 1
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        Try
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        connection.Close()
        connection.Open()
        str = "select MAX(OutputSummaryID) from tblOutputSummary"
        cmd1 = New OleDbCommand(str, connection)
        dr = cmd1.ExecuteReader
        If (dr.Read) Then
            ID = CInt(dr.Item(0))
        End If
        Finally
            connection.Close()
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return ID

    End Function

    ''' <summary>
    ''' Same pattern as getDepreID: runs str, then returns MAX(AddRefinementsID) from
    ''' tblAddRefinements, or 1 when no row comes back.
    ''' </summary>
    Public Shared Function getAddRefID(ByVal str As String) As Integer
        Dim ID As Integer = 1
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        Try
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        connection.Close()
        connection.Open()
        str = "select MAX(AddRefinementsID) from tblAddRefinements"
        cmd1 = New OleDbCommand(str, connection)
        dr = cmd1.ExecuteReader
        If (dr.Read) Then
            ID = CInt(dr.Item(0))
        End If
        Finally
            connection.Close()
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' Same pattern as getDepreID: runs str, then returns MAX(InspectorID) from tblInspector, or 1
    ''' when no row comes back.
    ''' </summary>
    Public Shared Function getInspectID(ByVal str As String) As Integer
        Dim ID As Integer = 1
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        Try
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        connection.Close()
        connection.Open()
        str = "select MAX(InspectorID) from tblInspector"
        cmd1 = New OleDbCommand(str, connection)
        dr = cmd1.ExecuteReader
        If (dr.Read) Then
            ID = CInt(dr.Item(0))
        End If
        Finally
            connection.Close()
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' Same pattern as getDepreID: runs str, then returns MAX(NFIPID) from tblNFIP, or 1 when no
    ''' row comes back.
    ''' </summary>
    Public Shared Function getNFIPID(ByVal str As String) As Integer
        Dim ID As Integer = 1
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        Try
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        connection.Close()
        connection.Open()
        str = "select MAX(NFIPID) from tblNFIP"
        cmd1 = New OleDbCommand(str, connection)
        dr = cmd1.ExecuteReader
        If (dr.Read) Then
            ID = CInt(dr.Item(0))
        End If
        Finally
            connection.Close()
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' Same pattern as getDepreID: runs str, then returns MAX(AddressID) from tblAddress, or 1 when
    ''' no row comes back.
    ''' </summary>
    Public Shared Function getAddID(ByVal str As String) As Integer
        Dim ID As Integer = 1
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        Try
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        connection.Close()
        connection.Open()
        str = "select MAX(AddressID) from tblAddress"
        cmd1 = New OleDbCommand(str, connection)
        dr = cmd1.ExecuteReader
        If (dr.Read) Then
            ID = CInt(dr.Item(0))
        End If
        Finally
            connection.Close()
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' Same pattern as getDepreID: runs str, then returns MAX(OwnerID) from tblowner, or 1 when no
    ''' row comes back.
    ''' </summary>
    Public Shared Function getOwnerID(ByVal str As String) As Integer
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand

        Dim ID As Integer = 1
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        Try
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        connection.Close()
        connection.Open()
        str = "select MAX(OwnerID) from tblowner"
        cmd1 = New OleDbCommand(str, connection)
        dr = cmd1.ExecuteReader
        If (dr.Read) Then
            ID = CInt(dr.Item(0))
        End If
        Finally
            connection.Close()
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' Same pattern as getDepreID: runs str, then returns MAX(SquareFootID) from tblSquareFoot, or
    ''' 1 when no row comes back.
    ''' </summary>
    Public Shared Function getsqfootID(ByVal str As String) As Integer
        Dim ID As Integer = 1
        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        Try
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        connection.Close()
        connection.Open()
        str = "select MAX(SquareFootID) from tblSquareFoot"
        cmd1 = New OleDbCommand(str, connection)
        dr = cmd1.ExecuteReader
        If (dr.Read) Then
            ID = CInt(dr.Item(0))
        End If
        Finally
            connection.Close()
            If dr IsNot Nothing Then dr.Close()
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' Looks up the recordID of an active tblRecord row with the given GUID number. If several rows
    ''' match, only the first row read is used. If none match, the result is 0, so callers can treat
    ''' 0 as "not present or not active".
    ''' </summary>
    Public Shared Function checkGuidNumber(ByVal guidnumber As String) As Int32
        Dim cmd As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        Try
        Dim str As String = "select recordID from tblRecord where guidnumber = ? and Active=True;"
        Dim ID As Int32 = 0
        ' Writes the query text to the console. The GUID value is bound as a parameter, so it does
        ' not appear in this output.
        Console.WriteLine(str)
        cmd = New OleDbCommand(str, connection)
        ' OleDb binds parameters by position to the "?" placeholder, so the name given here is not
        ' used for matching. A Nothing GUID is sent as an empty string.
        cmd.Parameters.AddWithValue("@guidnumber", If(guidnumber, String.Empty))
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        If (dr.Read) Then
            ID = CInt(dr.Item(0))
        Else
            ID = 0
        End If
        dr.Close()
        Return ID
        Finally
            connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Executes the caller's SQL text through a reader that is closed at once, so only the
    ''' statement's side effect matters. The connection is closed in Finally even if execution
    ''' throws.
    ''' </summary>
    Public Shared Function updRecord(ByVal str As String) As Int32
        Dim cmd As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        Try
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        Finally
            connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same execute-and-discard behaviour as updRecord, for whatever statement the caller passes in
    ''' str.
    ''' </summary>
    Public Shared Function setRecordinOthers(ByVal str As String) As Int32
        Dim cmd As OleDbCommand
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        Try
        cmd = New OleDbCommand(str, connection)
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        Finally
            connection.Close()
        End Try
    End Function
    Public Shared Function updActive(ByVal recID As Integer, _
            ByVal guidstr As String, ByVal active As Boolean) As Int32
        Dim cmd As OleDbCommand
        Dim connection As OleDbConnection
        Dim dr As OleDbDataReader
        ' The Boolean concatenates as "True" or "False", which forms the literal in the SQL, the
        ' same form checkGuidNumber uses in "Active=True". recID is inlined as a number, and the
        ' GUID is bound to the "?" placeholder. A row changes only when both recordid and
        ' GUIDNumber match.
        Dim str As String = "update tblrecord set Active=" & active & "  where recordid=" & recID & " and GUIDNUmber=?;"

        connection = New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        Try
        cmd = New OleDbCommand(str, connection)
        cmd.Parameters.AddWithValue("@guidstr", If(guidstr, String.Empty))
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        dr.Close()
        Finally
            connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Builds a display table describing records already in the local database, one row per entry
    ''' in strWhere. Each entry is looked up by GUID through a multi-table inner join. Its "Select"
    ''' column is typed String, while getRecsForImportNew builds the same layout with a Boolean
    ''' "Select".
    ''' </summary>
    Public Shared Function getRecsForImportExisting(ByVal path As String, ByVal strWhere As ArrayList, _
            ByVal tblname As String) As DataTable
        Dim fstream As FileStream = Nothing
        Dim colZip As DataColumn
        Dim tblImp As DataTable
        tblImp = New DataTable(tblname)
        Dim newRow As DataRow
        Dim colDmgType As DataColumn
        Dim colGuid As DataColumn
        Dim colID As DataColumn = New DataColumn("Select")
        colID.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colID)

        colGuid = New DataColumn("GuidNumber")
        colGuid.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colGuid)


        Dim colLastModified As DataColumn
        colLastModified = New DataColumn("Date Last Modified")
        colLastModified.DataType = System.Type.GetType("System.DateTime")
        tblImp.Columns.Add(colLastModified)


        Dim colInspector As DataColumn
        colInspector = New DataColumn("Inspector Name")
        colInspector.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colInspector)


        Dim colOwner As DataColumn
        colOwner = New DataColumn("Owner's Name")
        colOwner.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colOwner)


        Dim colAddress As DataColumn
        colAddress = New DataColumn("Address")
        colAddress.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colAddress)

        Dim colcounty As DataColumn
        colcounty = New DataColumn("County")
        colcounty.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colcounty)


        Dim colCity As DataColumn
        colCity = New DataColumn("City")
        colCity.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colCity)

        Dim colState As DataColumn
        colState = New DataColumn("State")
        colState.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colState)


        colZip = New DataColumn("Zip")
        colZip.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colZip)

        colDmgType = New DataColumn("Damage Type")
        colDmgType.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colDmgType)

        Dim colComm As DataColumn
        colComm = New DataColumn("Community Name")
        colComm.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colComm)

        Dim strSQL As String = ""
        Dim strWhereStr As String = " "
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        For i As Integer = 0 To strWhere.Count - 1
            ' Each strWhere entry has its first three characters dropped before use as the GUID,
            ' so an entry shorter than three characters throws. Single quotes are doubled so the
            ' value stays inside the SQL string literal. Because every join is INNER, a record
            ' lacking any joined row (inspector, NFIP, address, county, state or street suffix)
            ' returns nothing and is left out of the table.
            strSQL = "SELECT tblRecord.GUIDNumber, " & _
          "tblRecord.DateOfLastModification, " & _
          "tblDamageType.DamageType, " & _
          "tblInspector.InspectorName, " & _
          "tblNFIP.CommunityName, " & _
          "tblBldgAddress.AddressLine1, " & _
          "tblBldgAddress.AddressLine2, " & _
          "tblBldgAddress.Zip, " & _
          "tblBldgAddress.City, " & _
          "tblCounty.County, " & _
          "tblStreetSuffix.StreetSuffix, " & _
          "tblState.State, " & _
          "tblBldgAddress.FirstName + ' ' + tblBldgAddress.LastName AS [Owner's Name] " & _
"FROM tblStreetSuffix INNER JOIN " & _
"(tblState INNER JOIN " & _
    "(((tblDamageType INNER JOIN " & _
    "(tblCounty INNER JOIN (tblRecord " & _
    "INNER JOIN tblBldgAddress ON tblRecord.RecordID = tblBldgAddress.RecordID) " & _
    "ON tblCounty.CountyID = tblBldgAddress.CountyID) ON " & _
    "tblDamageType.DamageTypeID = tblRecord.DamageTypeID) INNER JOIN " & _
"tblInspector ON tblRecord.RecordID = tblInspector.RecordID) INNER JOIN " & _
     "tblNFIP ON tblRecord.RecordID = tblNFIP.RecordID) ON (tblState.StateID = tblCounty.StateID) " & _
    "AND (tblState.StateID = tblBldgAddress.StateID)) ON " & _
    "tblStreetSuffix.StreetSuffixID = tblBldgAddress.StreetSuffixID " & _
"WHERE tblRecord.GuidNumber = '" & strWhere(i).ToString.Substring(3).Replace("'", "''") & "';"


            Dim cmd As New OleDbCommand(strSQL, connection)
            cmd.CommandType = CommandType.Text
            ' The Finally below closes the connection after every entry. This check reopens it so
            ' the next iteration's query can run on the same connection object.
            If connection.State = ConnectionState.Closed Then
                connection.Open()
            End If
            Dim dr As OleDbDataReader = Nothing
            Try
            dr = cmd.ExecuteReader
            ' Only the first row returned for a GUID is copied into the table. Any further rows
            ' from the join are ignored.
            If (dr.Read) Then
                newRow = tblImp.NewRow()

                newRow("GUIDNumber") = dr.Item("GUIDNUmber")
                ' The date goes through Date.Parse and then out to a short date string. The
                ' DataTable converts that string back into the column's DateTime type, so the time
                ' of day is dropped.
                newRow("Date Last Modified") = Date.Parse(dr.Item("Dateoflastmodification").ToString).ToShortDateString
                newRow("Inspector Name") = dr.Item("InspectorName")
                newRow("Owner's Name") = dr.Item("Owner's Name")
                newRow("Address") = dr.Item("AddressLine1") + " " + dr.Item("AddressLine2") + " " + dr.Item("StreetSuffix")
                newRow("County") = dr.Item("County")
                newRow("City") = dr.Item("City")
                newRow("State") = dr.Item("State")
                newRow("Zip") = dr.Item("Zip")
                newRow("Damage Type") = dr.Item("DamageType")
                newRow("Community Name") = dr.Item("CommunityName")
                tblImp.Rows.Add(newRow)
            End If
            Finally
                If dr IsNot Nothing Then dr.Close()
                connection.Close()
            End Try

        Next
        Return tblImp

    End Function
    ''' <summary>
    ''' Builds the same display table from data.xml files rather than the database. It makes one row
    ''' per strWhere entry, reading Rows(0) of the tables named tblRecord, tblInspector,
    ''' tblBldgAddress and tblNFIP in each file's DataSet. ID columns in the XML are turned into
    ''' display text through getDmgType, getStSuffix, getState and getCounty, which query the local
    ''' database.
    ''' </summary>
    Public Shared Function getRecsForImportNew(ByVal path As String, ByVal strWhere As ArrayList, _
            ByVal tblname As String, Optional ByVal MoreThanOne As Boolean = False) As DataTable

        Dim fstream As FileStream = Nothing
        Dim colZip As DataColumn
        Dim tblImp As DataTable
        tblImp = New DataTable(tblname)
        Dim newRow As DataRow
        Dim colDmgType As DataColumn
        Dim colGuid As DataColumn
        Dim colID As DataColumn = New DataColumn("Select")
        colID.DataType = System.Type.GetType("System.Boolean")
        tblImp.Columns.Add(colID)

        colGuid = New DataColumn("GuidNumber")
        colGuid.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colGuid)


        Dim colLastModified As DataColumn
        colLastModified = New DataColumn("Date Last Modified")
        colLastModified.DataType = System.Type.GetType("System.DateTime")
        tblImp.Columns.Add(colLastModified)


        Dim colInspector As DataColumn
        colInspector = New DataColumn("Inspector Name")
        colInspector.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colInspector)


        Dim colOwner As DataColumn
        colOwner = New DataColumn("Owner's Name")
        colOwner.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colOwner)


        Dim colAddress As DataColumn
        colAddress = New DataColumn("Address")
        colAddress.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colAddress)

        Dim colcounty As DataColumn
        colcounty = New DataColumn("County")
        colcounty.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colcounty)


        Dim colCity As DataColumn
        colCity = New DataColumn("City")
        colCity.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colCity)

        Dim colState As DataColumn
        colState = New DataColumn("State")
        colState.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colState)


        colZip = New DataColumn("Zip")
        colZip.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colZip)

        colDmgType = New DataColumn("Damage Type")
        colDmgType.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colDmgType)

        Dim colComm As DataColumn
        colComm = New DataColumn("Community Name")
        colComm.DataType = System.Type.GetType("System.String")
        tblImp.Columns.Add(colComm)

        Dim strSQL As String = ""
        Dim fileName As String
        Dim tablepath As String
        For i As Integer = 0 To strWhere.Count - 1
            fileName = ""
            tablepath = path
            ' When MoreThanOne is False, fileName does not depend on strWhere(i), so every
            ' iteration opens path\data.xml. When it is True, each strWhere entry is taken as a
            ' folder holding its own data.xml.
            If MoreThanOne = False Then
                fileName = path & "\data.xml"
            Else
                fileName = strWhere(i) & "\data.xml"

            End If
            ' A file that cannot be opened, whether missing, locked or a bad path, is skipped
            ' without a row or an error. Later entries are still processed.
            Try
                fstream = New FileStream(fileName, FileMode.Open)
            Catch exp As Exception
                fstream = Nothing
                Continue For
            End Try
            Try
                Dim ds As New DataSet()
                ds.ReadXml(fstream)
                ' Continue For inside this Try still runs the Finally, so the stream is closed
                ' before moving to the next entry.
                If ds.Tables.Count = 0 Then
                    Continue For
                End If
                ' The row is filled column by column across the DataSet's tables. Columns whose
                ' source table is absent from the XML stay DBNull.
                newRow = tblImp.NewRow()
                Dim county As String
                Dim leftValue As Integer = 0
                ' Table names are compared in upper case, so "tblRecord" and "TBLRECORD" in the
                ' XML both match. Tables with other names are ignored.
                For j As Integer = 0 To ds.Tables.Count - 1
                    If ds.Tables(j).TableName.ToUpper.Equals("TBLRECORD") Then
                        newRow("GUIDNumber") = ds.Tables(j).Rows(0)("GUIDNumber").ToString
                        newRow("Damage Type") = getDmgType(Integer.Parse(ds.Tables(j).Rows(0)("DamageTypeID").ToString))
                        newRow("Date Last Modified") = Date.Parse(ds.Tables(j).Rows(0)("DateofLastModification").ToString).ToShortDateString
                    End If
                    If ds.Tables(j).TableName.ToUpper.Equals("TBLINSPECTOR") Then
                        newRow("Inspector Name") = ds.Tables(j).Rows(0)("InspectorName")
                    End If
                    If ds.Tables(j).TableName.ToUpper.Equals("TBLBLDGADDRESS") Then
                        newRow("Address") = ds.Tables(j).Rows(0)("AddressLine1").ToString _
                         & " " & ds.Tables(j).Rows(0)("AddressLine2").ToString _
                         & " " & getStSuffix(Integer.Parse(ds.Tables(j).Rows(0)("StreetSuffixID").ToString))
                        newRow("City") = ds.Tables(j).Rows(0)("City")
                        newRow("State") = getState(Integer.Parse(ds.Tables(j).Rows(0)("StateID").ToString))
                        newRow("Zip") = ds.Tables(j).Rows(0)("Zip")
                        leftValue = Integer.Parse(ds.Tables(j).Rows(0)("CountyID").ToString)
                        county = getCounty(leftValue)
                        newRow("County") = county
                        newRow("Owner's Name") = ds.Tables(j).Rows(0)("FirstName") & " " _
                         & ds.Tables(j).Rows(0)("LastName")
                    End If
                    If ds.Tables(j).TableName.ToUpper.Equals("TBLNFIP") Then
                        newRow("Community Name") = ds.Tables(j).Rows(0)("CommunityName")
                    End If
                Next
                ' The row is added only after every table has been read. Any exception in the
                ' loop, such as a missing column, an empty table or an unparsable ID or date,
                ' lands in the empty Catch, so that file yields no row at all.
                tblImp.Rows.Add(newRow)
                ds = Nothing
            Catch execp As Exception
            Finally
                ' The close is wrapped in its own Try so an error while closing cannot escape the
                ' Finally and stop the loop.
                Try
                    fstream.Close()
                Catch exp As Exception
                End Try
            End Try
        Next
        Return tblImp
    End Function
    ''' <summary>
    ''' Returns the County text for a CountyID, or an empty string when no row matches. The reader's
    ''' CloseConnection behaviour closes the connection on selDtr.Close, and the Finally closes it
    ''' again on the error path. getState, getDmgType and getStSuffix follow the same pattern for
    ''' their own lookup tables.
    ''' </summary>
    Public Shared Function getCounty(ByVal c As Integer) As String
        Dim selstr As String = "select county from tblCounty where CountyID= " & c
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim selCmd As OleDbCommand
        Dim selDtr As OleDbDataReader
        Dim county As String = ""
        conn.Open()
        Try
        selCmd = New OleDbCommand(selstr, conn)
        selDtr = selCmd.ExecuteReader(CommandBehavior.CloseConnection)
        If (selDtr.Read) Then
            county = CStr(selDtr.Item("county"))
        End If
        selDtr.Close()
        Finally
            conn.Close()
        End Try
        Return county
    End Function
    ''' <summary>
    ''' Returns the State text for a StateID, or an empty string when no row matches.
    ''' </summary>
    Public Shared Function getState(ByVal c As Integer) As String
        Dim selstr As String = "select state from tblState where stateid= " & c
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim selCmd As OleDbCommand
        Dim selDtr As OleDbDataReader
        Dim state As String = ""
        conn.Open()
        Try
        selCmd = New OleDbCommand(selstr, conn)
        selDtr = selCmd.ExecuteReader(CommandBehavior.CloseConnection)
        If (selDtr.Read) Then
            state = CStr(selDtr.Item("state"))
        End If
        selDtr.Close()
        Finally
            conn.Close()
        End Try
        Return state
    End Function
    ''' <summary>
    ''' Returns the DamageType text for a DamageTypeID, or an empty string when no row matches.
    ''' </summary>
    Public Shared Function getDmgType(ByVal c As Integer) As String
        Dim selstr As String = "select damagetype from tbldamagetype where damagetypeid= " & c
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim selCmd As OleDbCommand
        Dim selDtr As OleDbDataReader
        Dim type As String = ""
        conn.Open()
        Try
        selCmd = New OleDbCommand(selstr, conn)
        selDtr = selCmd.ExecuteReader(CommandBehavior.CloseConnection)
        If (selDtr.Read) Then
            type = CStr(selDtr.Item("damagetype"))
        End If
        selDtr.Close()
        Finally
            conn.Close()
        End Try
        Return type
    End Function
    ''' <summary>
    ''' Returns the StreetSuffix text for a StreetSuffixID, or an empty string when no row matches.
    ''' </summary>
    Public Shared Function getStSuffix(ByVal c As Integer) As String
        Dim selstr As String = "select StreetSuffix from tblStreetSuffix where StreetSuffixID= " & c
        Dim conn As New OleDbConnection(ConnectionString("Local"))
        Dim selCmd As OleDbCommand
        Dim selDtr As OleDbDataReader
        Dim stSuffix As String = ""
        conn.Open()
        Try
        selCmd = New OleDbCommand(selstr, conn)
        selDtr = selCmd.ExecuteReader(CommandBehavior.CloseConnection)
        If (selDtr.Read) Then
            stSuffix = CStr(selDtr.Item("StreetSuffix"))
        End If
        selDtr.Close()
        Finally
            conn.Close()
        End Try
        Return stSuffix
    End Function


End Class
