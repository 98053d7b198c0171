Imports System.Data.OleDb
''' <summary>
''' Shared data helpers over the local OLE DB database: they copy field inspectors from server lists
''' into local storage, carry edited values from old refinement and damage lists onto fresh
''' collections, run lookups and counts, write tblSDEVersions inside transactions, check coordinates
''' against stored state bounds and build search results. The search methods put properties in table
''' 0 of a DataSet and their assessments in table 1. Callers steer the searches through public
''' shared fields for sorting and filtering, which the searches reset or accumulate as they run.
''' Most queries run on the connection from getLocalDatabaseConnection without opening it, so that
''' connection must already be open.
''' </summary>
Public Class Utilities
    Inherits DataAccess

    ''' <summary>
    ''' Filled with a local inspector list by SynchronizeInspectorsForServer and
    ''' SynchronizeInspectorsInitial just before they walk the server list; nothing else in this
    ''' class reads it.
    ''' </summary>
    Public Shared LocalInspectors As New FieldInspectorCollection
    ''' <summary>
    ''' Reset to False at the start of each percent search and set True when the minimum text is
    ''' empty; getSearchByWhere_Old and getSearchByWhereForExport_old read both flags to decide
    ''' whether every assessment is listed.
    ''' </summary>
    Public Shared noMinValue As Boolean = False
    ''' <summary>
    ''' Counterpart of noMinValue for an empty maximum, which the searches then treat as 100.
    ''' </summary>
    Public Shared noMaxValue As Boolean = False
    ''' <summary>
    ''' Column key chosen by the caller for sorting; getSearchByWhere maps the keys it knows to
    ''' ORDER BY expressions, while getSearchByWhere_Old passes it straight to a DataView sort, so
    ''' there it must be a column name of the loaded property table.
    ''' </summary>
    Public Shared PropertyColumnToSortBy As String = ""
    ''' <summary>
    ''' Appended as written after the sort column in both places, so it must be text that the SQL
    ''' ORDER BY or DataView sort syntax accepts, or empty.
    ''' </summary>
    Public Shared ColumnSortOrder As String = ""
    ''' <summary>
    ''' Cleared at the start of getSearchByWhere_Old.
    ''' </summary>
    Public Shared filterByPercentDamaged As String = ""
    ''' <summary>
    ''' Comma-separated list of quoted IDs built by runningListOfPropIDsToFilterOut, e.g. 'P1',
    ''' 'P2', which getSearchByWhere_Old wraps in a NOT IN row filter; it is emptied at the start of
    ''' each branch there.
    ''' </summary>
    Public Shared propertyIDsToFilterOut As String = ""
    ''' <summary>
    ''' Same quoted, comma-separated format as propertyIDsToFilterOut, grown by
    ''' runningListOfPropIDs; no method in this class clears it, so entries accumulate across calls
    ''' unless it is cleared elsewhere.
    ''' </summary>
    Public Shared propertyIDs As String = ""
    ''' <summary>
    ''' Row filter for the property table in getSearchByWhere_Old; it starts empty in each branch
    ''' and becomes PropertyID NOT IN (...) only when some property was marked.
    ''' </summary>
    Public Shared filterOutPropertyIDForPropertyTable As String = ""
    ''' <summary>
    ''' Row filter a caller sets before getSearchByWhere_Old; it is applied to the assessment table
    ''' only when the maximum is 100, and it is cleared after that one use.
    ''' </summary>
    Public Shared filterOutAssessmentDate As String = ""
    ''' <summary>
    ''' Replaced by getSearchByWhereForExport_old with the IDs of the properties it flags; it keeps
    ''' its contents between calls, and that method reads it only after its own counter shows that
    ''' the current call added at least one ID.
    ''' </summary>
    Public Shared arrayOfPropertyIds As Object() = New String() {""}

    ''' <summary>
    ''' Copies server inspectors into local storage as an upsert keyed on FieldInspectorID: each
    ''' inspector other than Unassigned is looked up locally, then added when no local record exists
    ''' or updated otherwise, with True always passed as the third argument. Local inspectors that
    ''' are missing from the server list are left untouched, because nothing here deletes.
    ''' </summary>
    Public Shared Sub SynchronizeInspectors()

        Dim theInspectors As New FieldInspectorCollection
        Dim theinspector As FieldInspector
        Dim theinspector2, newinspector As FieldInspector
        Dim databaseid As String

        ' The source list comes from the server database, and its inspectors are processed in the
        ' order the list yields them.
        theInspectors = FieldInspector.getAllInspectorsFromServerDataBase()

        databaseid = DataBaseInfo.getDataBaseType().DataBaseID

        For Each theinspector In theInspectors
            ' Entries named Unassigned are skipped, so this loop never writes that placeholder
            ' locally.
            If theinspector.FieldInspectorName = "Unassigned" Then
            Else

                newinspector = New FieldInspector
                theinspector2 = FieldInspector.getFieldInspector(theinspector.FieldInspectorID)
                ' The code relies on getFieldInspector returning an object in every case and reads
                ' a Nothing FieldInspectorID as meaning the inspector is not stored yet.
                If theinspector2.FieldInspectorID Is Nothing Then
                    FieldInspector.addInspectorLocal(theinspector.FieldInspectorID, theinspector.FieldInspectorName, True, theinspector.PhoneNumber, theinspector.DataBaseID, theinspector.Password)
                Else
                    FieldInspector.updateInspectorLocal(theinspector.FieldInspectorID, theinspector.FieldInspectorName, True, theinspector.PhoneNumber, theinspector.DataBaseID, theinspector.Password)
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Same add-or-update pass as SynchronizeInspectors, except that the source list comes from
    ''' getAllInspectorsFromServerForServer and the local list is captured into LocalInspectors
    ''' before any add or update runs.
    ''' </summary>
    Public Shared Sub SynchronizeInspectorsForServer()

        Dim theInspectors As New FieldInspectorCollection
        Dim theinspector As FieldInspector
        Dim theinspector2, newinspector As FieldInspector
        Dim databaseid As String

        theInspectors = FieldInspector.getAllInspectorsFromServerForServer()

        ' Read before the loop, so it reflects the local store as it stood before this pass.
        LocalInspectors = FieldInspector.getAllInspectorsLocal()

        databaseid = DataBaseInfo.getDataBaseType().DataBaseID

        For Each theinspector In theInspectors
            If theinspector.FieldInspectorName = "Unassigned" Then
            Else

                newinspector = New FieldInspector
                theinspector2 = FieldInspector.getFieldInspector(theinspector.FieldInspectorID)
                If theinspector2.FieldInspectorID Is Nothing Then
                    FieldInspector.addInspectorLocal(theinspector.FieldInspectorID, theinspector.FieldInspectorName, True, theinspector.PhoneNumber, theinspector.DataBaseID, theinspector.Password)
                Else
                    FieldInspector.updateInspectorLocal(theinspector.FieldInspectorID, theinspector.FieldInspectorName, True, theinspector.PhoneNumber, theinspector.DataBaseID, theinspector.Password)
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Same add-or-update pass again, reading the server database list and storing getAllInspectors
    ''' into LocalInspectors. It writes through addInspector and updateInspector rather than the
    ''' Local variants, while keeping the same existence test on FieldInspectorID.
    ''' </summary>
    Public Shared Sub SynchronizeInspectorsInitial()

        Dim theInspectors As New FieldInspectorCollection
        Dim theinspector As FieldInspector
        Dim theinspector2, newinspector As FieldInspector
        Dim databaseid As String

        theInspectors = FieldInspector.getAllInspectorsFromServerDataBase()

        LocalInspectors = FieldInspector.getAllInspectors()

        databaseid = DataBaseInfo.getDataBaseType().DataBaseID

        For Each theinspector In theInspectors
            If theinspector.FieldInspectorName = "Unassigned" Then
            Else

                newinspector = New FieldInspector
                theinspector2 = FieldInspector.getFieldInspector(theinspector.FieldInspectorID)
                ' As in the other sync methods, a Nothing ID on the looked-up inspector means add,
                ' and anything else means update.
                If theinspector2.FieldInspectorID Is Nothing Then
                    FieldInspector.addInspector(theinspector.FieldInspectorID, theinspector.FieldInspectorName, True, theinspector.PhoneNumber, theinspector.DataBaseID, theinspector.Password)
                Else
                    FieldInspector.updateInspector(theinspector.FieldInspectorID, theinspector.FieldInspectorName, True, theinspector.PhoneNumber, theinspector.DataBaseID, theinspector.Password)
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Returns the new refinements in their original order, with UnitCost and Quantity carried over
    ''' from any old refinement that has the same RefinementID. Example: new holds IDs A and B and
    ''' old holds B with Quantity 3; the result is A unchanged and B with Quantity 3. Old entries
    ''' whose ID is absent from the new set are dropped, and if an ID repeats in the old list the
    ''' last one wins.
    ''' </summary>
    Public Shared Function compareRefinements(ByVal newRefinements As RefinementCollection, ByVal oldRefinements As ArrayList) As ArrayList
        Dim tempReturn As New ArrayList()
        Dim oldRefinement As New Refinement()
        Dim newRefinementss As New ArrayList()


        ' Copied into an ArrayList so entries can be indexed; the items are then Object, so the
        ' member accesses below are late-bound and resolved at run time.
        For Each theRefinement As Refinement In newRefinements
            newRefinementss.Add(theRefinement)
        Next


        Dim count As Integer = 0
        Dim i As Integer = 0

        ' Every old entry is compared with every new entry, so the work grows as old count times
        ' new count, and every match is updated, not just the first.
        For Each oldRef As Refinement In oldRefinements
            i = 0

            For i = 0 To newRefinementss.Count - 1
                If oldRef.RefinementID = newRefinementss(i).refinementID Then
                    newRefinementss(i).UnitCost = oldRef.UnitCost
                    newRefinementss(i).Quantity = oldRef.Quantity
                End If
            Next

            count = count + 1
        Next

        ' Builds the returned list from the updated working list, keeping the order of the new
        ' collection.
        For Each ref As Refinement In newRefinementss
            tempReturn.Add(ref)
        Next
        Return tempReturn

    End Function

    ''' <summary>
    ''' Same merge as compareRefinements, keyed on DamageID and carrying only percentDamaged from
    ''' the old item onto the matching new item. Unmatched new items keep their own value and
    ''' unmatched old items are dropped. Example: new damage 5 at 0 and old damage 5 at 40 gives
    ''' damage 5 at 40.
    ''' </summary>
    Public Shared Function compareDamageItems(ByVal newDamageItems As DamageItemCollection, ByVal oldDamageItems As ArrayList) As ArrayList
        Dim tempReturn As New ArrayList()
        Dim oldDamageItem As New DamageItem()
        Dim newDamageItemss As New ArrayList()

        For Each theDamageItem As DamageItem In newDamageItems
            newDamageItemss.Add(theDamageItem)
        Next

        Dim count As Integer = 0
        Dim i As Integer = 0

        ' For each old item all new items are scanned, so duplicate DamageIDs in the new list each
        ' receive the old value.
        For Each oldRef As DamageItem In oldDamageItems
            i = 0
            For i = 0 To newDamageItemss.Count - 1
                If oldRef.DamageID = newDamageItemss(i).DamageID Then
                    newDamageItemss(i).percentDamaged = oldRef.percentDamaged
                End If
            Next
        Next
        count = count + 1
        For Each ref As DamageItem In newDamageItemss
            tempReturn.Add(ref)
        Next
        Return tempReturn

    End Function

    ''' <summary>
    ''' Loads property rows joined to owner address, street suffix, county and state. StructureType
    ''' is untyped: the text Both returns every property and adds a Structure Type column, while any
    ''' other value filters on tblProperty.StructureType. Because the joins are inner, a property
    ''' that lacks an address, county, state or suffix row is not returned.
    ''' </summary>
    Public Shared Function getAllProperties(ByVal StructureType) As DataTable
        Dim tempTable As DataTable
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim strsql As String = ""
        ' The two SQL texts differ in the WHERE clause and in the extra Structure Type column, so
        ' callers get one more column in the Both case.
        If Not (StructureType = "Both") Then
            strsql = "SELECT tblProperty.PropertyID, tblPropertyAddress.FirstName+' '+tblPropertyAddress.LastName AS [Owner's Name], tblPropertyAddress.AddressLine1+' '+tblPropertyAddress.AddressLine2+' '+tblStreetSuffix.StreetSuffix AS [Property's Address], tblCounty.County, tblProperty.ParcelNumber AS [Parcel Number], tblProperty.LotNumber AS [Lot Number], tblProperty.Subdivision, tblProperty.YearOfConstruction AS [Year Of Construction], tblPropertyAddress.StreetSuffixID, tblPropertyAddress.CountyID, tblPropertyAddress.StateID, tblState.StateID  FROM tblStreetSuffix INNER JOIN (tblState INNER JOIN (tblProperty INNER JOIN (tblCounty INNER JOIN tblPropertyAddress ON tblCounty.CountyID = tblPropertyAddress.CountyID) ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) ON tblState.StateID = tblPropertyAddress.StateID) ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID   " & _
            " WHERE  tblProperty.StructureType=?"
        Else
            strsql = "SELECT tblProperty.PropertyID, tblPropertyAddress.FirstName+' '+tblPropertyAddress.LastName AS [Owner's Name], tblPropertyAddress.AddressLine1+' '+tblPropertyAddress.AddressLine2+' '+tblStreetSuffix.StreetSuffix AS [Property's Address], tblCounty.County, tblProperty.ParcelNumber AS [Parcel Number], tblProperty.LotNumber AS [Lot Number], tblProperty.Subdivision, tblProperty.YearOfConstruction AS [Year Of Construction],tblProperty.StructureType AS [Structure Type],  tblPropertyAddress.StreetSuffixID, tblPropertyAddress.CountyID, tblPropertyAddress.StateID, tblState.StateID  FROM tblStreetSuffix INNER JOIN (tblState INNER JOIN (tblProperty INNER JOIN (tblCounty INNER JOIN tblPropertyAddress ON tblCounty.CountyID = tblPropertyAddress.CountyID) ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) ON tblState.StateID = tblPropertyAddress.StateID) ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID"
        End If


        Dim reader As OleDbDataReader
        cmd = New OleDbCommand(strsql, cnn)
        If Not (StructureType = "Both") Then
            cmd.CommandType = CommandType.Text
            ' A Nothing argument is sent as an empty string, which matches only properties whose
            ' StructureType is empty text.
            cmd.Parameters.AddWithValue("?", If(StructureType, ""))
        Else
            cmd.CommandType = CommandType.Text
        End If
        ' ExecuteReader does not open the connection; it must already be open when it arrives
        ' here.
        reader = cmd.ExecuteReader()

        tempTable = New DataTable()
        ' DataTable.Load consumes every row, so the reader is finished before it is closed.
        tempTable.Load(reader)
        reader.Close()

        Return tempTable

    End Function

    ''' <summary>
    ''' Looks up the depreciation percentage for a condition rating within GroupID 15, which is
    ''' fixed in the query text. RatingID must be numeric text because CInt converts it. The result
    ''' is the value as text, an empty string when no row matches, and the last row's value when
    ''' several match.
    ''' </summary>
    Public Shared Function getDepreciationPercentageForRes(ByVal RatingID As String) As String

        Dim depPerc As String = ""

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String = ""

        strsql = "SELECT DepreciationPercentage FROM tblDepreciationBasedOnRatings where GroupID = 15 and ConditionRatingID = ?"
        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        ' OLE DB parameters are positional, so this single value fills the one placeholder in the
        ' query.
        cmd.Parameters.AddWithValue("?", CInt(RatingID))
        reader = cmd.ExecuteReader()
        While reader.Read
            depPerc = reader(0).ToString
        End While
        reader.Close()

        Return depPerc

    End Function

    ''' <summary>
    ''' Same lookup as getDepreciationPercentageForRes, with the group supplied by the caller
    ''' instead of fixed. Both arguments must be numeric text for CInt, and no matching row gives an
    ''' empty string.
    ''' </summary>
    Public Shared Function getDepreciationPercentageForCommercial(ByVal RatingID As String, ByVal GroupID As String) As String

        Dim depPerc As String = ""

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String = ""

        strsql = "SELECT DepreciationPercentage FROM tblDepreciationBasedOnRatings where GroupID = ? and ConditionRatingID = ?"
        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        ' Parameters bind by position, so GroupID has to be added before RatingID to match the
        ' order of the placeholders in the WHERE clause.
        cmd.Parameters.AddWithValue("?", CInt(GroupID))
        cmd.Parameters.AddWithValue("?", CInt(RatingID))
        reader = cmd.ExecuteReader()
        While reader.Read
            depPerc = reader(0).ToString
        End While
        reader.Close()

        Return depPerc

    End Function

    ''' <summary>
    ''' Finds the group for a combination of stories and structure use in tblStories_StructureUse.
    ''' It returns 0 when no row matches and the last row's GroupID when several do; both inputs
    ''' must be numeric text for CInt.
    ''' </summary>
    Public Shared Function getGroupIDForCommercial(ByVal StoriesID As String, ByVal StructureUse As String) As Integer

        Dim groupID As Integer = 0

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String = ""

        strsql = "SELECT GroupID FROM tblStories_StructureUse where StoriesID = ? and StructureUseID = ?"
        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("?", CInt(StoriesID))
        cmd.Parameters.AddWithValue("?", CInt(StructureUse))
        reader = cmd.ExecuteReader()
        While reader.Read
            ' The value goes through its text form before CInt, so a stored 12 becomes "12" and
            ' then 12.
            groupID = CInt(reader(0).ToString)
        End While
        reader.Close()

        Return groupID

    End Function

    ''' <summary>
    ''' Counts all rows in tblProperty and returns the count as text, e.g. "42"; the empty default
    ''' is replaced by the single row that COUNT(*) returns.
    ''' </summary>
    Public Shared Function getTotalPropertyCount() As String

        Dim totalProps As String = ""

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String = ""

        strsql = "SELECT COUNT(*) FROM tblProperty"
        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        reader = cmd.ExecuteReader()
        While reader.Read
            totalProps = reader(0).ToString
        End While
        reader.Close()

        Return totalProps

    End Function

    ''' <summary>
    ''' Same as getTotalPropertyCount, but counting tblAssessment.
    ''' </summary>
    Public Shared Function getTotalAssessmentCount() As String

        Dim totalAssess As String = ""

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String = ""

        strsql = "SELECT COUNT(*) FROM tblAssessment"
        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        reader = cmd.ExecuteReader()
        While reader.Read
            totalAssess = reader(0).ToString
        End While
        reader.Close()

        Return totalAssess

    End Function

    ''' <summary>
    ''' Returns DataBaseName from tblDatabaseInfo; with several rows the last one read wins, and
    ''' with none the result is an empty string.
    ''' </summary>
    Public Shared Function getDatabaseName() As String

        Dim dbname As String = ""

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String = ""

        strsql = "SELECT DataBaseName FROM tblDatabaseInfo"
        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        reader = cmd.ExecuteReader()
        While reader.Read
            dbname = reader(0).ToString
        End While
        reader.Close()

        Return dbname

    End Function

    ''' <summary>
    ''' Inserts one tblSDEVersions row on its own connection inside a transaction and returns True
    ''' only when the insert is committed. Nothing arguments are stored as empty strings. Every
    ''' failure path returns False: a database error rolls back and returns from inside the Try,
    ''' while any other exception is shown in a message box by the outer handler.
    ''' </summary>
    Public Shared Function addAssessmentToSDEVersionTable(ByVal VersionID As String, ByVal PropID As String, ByVal AssessmentID As String, ByVal VersionNum As String) As Boolean
        Dim saved As Boolean = False

        Try
            ' The Using block disposes the connection on every exit, including the early Return in
            ' the Catch below.
            Using cmdConn As New OleDbConnection(ConnectionString("Local"))
                ' Declared without a type, so it is Object, and Commit, Rollback and the
                ' IDisposable cast below are late-bound.
                Dim transaction

                ' If Open fails, the error is shown and the connection stays closed;
                ' BeginTransaction then throws, the outer Catch reports that, and the method
                ' returns False.
                Try
                    If Not (cmdConn.State = ConnectionState.Open) Then
                        cmdConn.Open()
                    End If

                Catch ex As OleDbException
                    MsgBox(ex.ToString)
                    cmdConn.Close()
                End Try

                transaction = cmdConn.BeginTransaction()
                Try
                    ' The command is given the transaction because OLE DB rejects commands on a
                    ' connection with a pending transaction unless they carry it.
                    Using sqlCommand As New OleDbCommand("insert into tblSDEVersions (VersionID, PropertyID, AssessmentID, SDEVersion) values (?, ?, ?, ?)", cmdConn, transaction)

                        ' Values bind by position in the order of the column list: VersionID,
                        ' PropertyID, AssessmentID, SDEVersion.
                        sqlCommand.Parameters.AddWithValue("?", If(VersionID, ""))
                        sqlCommand.Parameters.AddWithValue("?", If(PropID, ""))
                        sqlCommand.Parameters.AddWithValue("?", If(AssessmentID, ""))
                        sqlCommand.Parameters.AddWithValue("?", If(VersionNum, ""))
                        sqlCommand.ExecuteNonQuery()

                    End Using

                    transaction.Commit()

                Catch ex As OleDbException

                    transaction.Rollback()
                    cmdConn.Close()
                    ' Returning here still runs the Finally block and disposes the connection, and
                    ' saved stays False.
                    Return False

                Finally

                    ' Disposed whether the insert committed or rolled back.
                    If Not (transaction Is Nothing) Then
                        CType(transaction, IDisposable).Dispose()
                    End If
                End Try

            End Using
            ' Reached only when the Using block finishes without an exception or an early return.
            saved = True
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
        Return saved
    End Function

    ''' <summary>
    ''' Deletes every tblSDEVersions row for one AssessmentID inside a transaction. Unlike the
    ''' insert, a database error is rolled back and rethrown, then caught by the outer handler,
    ''' which shows it and leaves the result False. Zero matching rows still counts as success.
    ''' </summary>
    Public Shared Function deleteAssessmentFromSDEVersionTable(ByVal AssessmentID As String) As Boolean
        Dim saved As Boolean = False

        Try
            Using cmdConn As New OleDbConnection(ConnectionString("Local"))
                Dim transaction

                Try
                    If Not (cmdConn.State = ConnectionState.Open) Then
                        cmdConn.Open()
                    End If

                Catch ex As OleDbException
                    MsgBox(ex.ToString)
                    cmdConn.Close()
                End Try

                transaction = cmdConn.BeginTransaction()

                Try

                    Using sqlCommand2 As New OleDbCommand("delete from tblSDEVersions where AssessmentID = ?", cmdConn, transaction)

                        sqlCommand2.Parameters.AddWithValue("?", If(AssessmentID, ""))
                        sqlCommand2.ExecuteNonQuery()

                    End Using

                    transaction.Commit()

                Catch ex As OleDbException

                    transaction.Rollback()
                    cmdConn.Close()
                    ' Rethrowing passes through Finally, which disposes the transaction, and
                    ' through the connection's Using before it reaches the outer Catch.
                    Throw

                Finally

                    If Not (transaction Is Nothing) Then
                        CType(transaction, IDisposable).Dispose()
                    End If
                End Try

            End Using
            saved = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return saved
    End Function

    ''' <summary>
    ''' Same transactional delete as deleteAssessmentFromSDEVersionTable, removing all rows for a
    ''' PropertyID; it also returns True when nothing matched.
    ''' </summary>
    Public Shared Function deletePropertyFromSDEVersionTable(ByVal PropID As String) As Boolean
        Dim saved As Boolean = False

        Try
            Using cmdConn As New OleDbConnection(ConnectionString("Local"))
                Dim transaction

                Try
                    If Not (cmdConn.State = ConnectionState.Open) Then
                        cmdConn.Open()
                    End If

                Catch ex As OleDbException
                    MsgBox(ex.ToString)
                    cmdConn.Close()
                End Try

                transaction = cmdConn.BeginTransaction()

                Try

                    Using sqlCommand2 As New OleDbCommand("delete from tblSDEVersions where PropertyID = ?", cmdConn, transaction)

                        sqlCommand2.Parameters.AddWithValue("?", If(PropID, ""))
                        sqlCommand2.ExecuteNonQuery()

                    End Using

                    transaction.Commit()

                Catch ex As OleDbException

                    transaction.Rollback()
                    cmdConn.Close()
                    Throw

                Finally

                    If Not (transaction Is Nothing) Then
                        CType(transaction, IDisposable).Dispose()
                    End If
                End Try

            End Using
            saved = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return saved
    End Function

    ''' <summary>
    ''' Runs each statement of the array-like argument on the local connection in index order and
    ''' returns True. The parameter is untyped, so Length and indexing are late-bound. The
    ''' statements run one by one with no transaction, so an exception stops the loop and leaves the
    ''' earlier statements applied.
    ''' </summary>
    Public Shared Function preformMasterQCUpdateForCell(ByVal updateStatement)
        Dim theUpdateQuery As String
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection

        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection
        Dim i As Integer = 0

        For i = 0 To updateStatement.Length - 1
            theUpdateQuery = updateStatement(i)
            cmd = New OleDbCommand(theUpdateQuery, cnn)
            ' ExecuteReader runs non-query statements too; the reader is closed at once because a
            ' connection with an open reader cannot execute the next command.
            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            reader.Close()

        Next
        Return True
    End Function
    ''' <summary>
    ''' Runs the caller's SQL text as one command inside a transaction on a fresh local connection,
    ''' whatever that text contains. It returns True on commit. A database error is rolled back,
    ''' rethrown, shown by the outer handler and yields False, as does a failure to open the
    ''' connection.
    ''' </summary>
    Public Shared Function deleteAllRecordsFromAllTables(ByVal delete As String) As Boolean
        Dim returnValue As Boolean = False
        Try
            Using cmdConn As New OleDbConnection(ConnectionString("Local"))
                Dim transaction


                Try
                    If Not (cmdConn.State = ConnectionState.Open) Then
                        cmdConn.Open()
                    End If
                Catch ex As OleDbException
                    MsgBox(ex.ToString)
                    cmdConn.Close()
                End Try
                transaction = cmdConn.BeginTransaction()
                Try
                    Using sqlCommand As New OleDbCommand(delete, cmdConn, transaction)
                        sqlCommand.ExecuteNonQuery()
                    End Using
                    transaction.Commit()
                Catch ex As OleDbException
                    transaction.Rollback()
                    cmdConn.Close()
                    Throw

                Finally
                    If Not (transaction Is Nothing) Then
                        CType(transaction, IDisposable).Dispose()
                    End If

                End Try
            End Using
            returnValue = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return returnValue

    End Function

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted literal, e.g. it's becomes
    ''' it''s. Nothing and empty text come back unchanged.
    ''' </summary>
    Public Shared Function sQuote(ByVal s As String) As String
        If Not (s Is Nothing) AndAlso (s.Length > 0) Then
            s = s.Replace("'", "''")
        End If
        Return s
    End Function

    ''' <summary>
    ''' Checks a longitude against the bounds stored for StateID, comparing magnitudes rather than
    ''' signed values. For most states it passes when |LongMin| &lt;= |Longitude| &lt;= |LongMax|,
    ''' so the bounds must be stored with |LongMin| no larger than |LongMax|. Example: bounds -80
    ''' and -90 accept -85 and reject -95.
    ''' </summary>
    Public Shared Function checkLongitude(ByVal Longitude As Double, ByVal StateID As Integer) As Boolean

        Dim passed As Boolean = False
        Dim longlat As New LongLat()
        longlat = LongLat.getLongLats(StateID)
        Dim LongMax As Double = longlat.LongMax
        Dim LongMin As Double = longlat.LongMin

        If Not (StateID = 2) Then
            ' With both bounds negative, a positive longitude fails outright, because the
            ' magnitude test alone would accept 85 for bounds -80 and -90.
            If System.Math.Sign(LongMax) = -1 And System.Math.Sign(LongMin) = -1 And System.Math.Sign(Longitude) = 1 Then
                passed = False
            ElseIf System.Math.Abs(LongMin) <= System.Math.Abs(Longitude) And System.Math.Abs(LongMax) >= System.Math.Abs(Longitude) Then
                passed = True
            End If
        Else
            ' StateID 2 accepts two spans that meet at ±180: positive values from LongMax up to
            ' 180, and negative values whose magnitude runs from |LongMin| up to 180. Example:
            ' with LongMax 170 and LongMin -130, 175 and -150 pass while 160 and -120 fail.
            Select Case System.Math.Sign(Longitude)
                Case 1
                    If Longitude <= 180 And Longitude >= LongMax Then
                        passed = True
                    End If
                Case 0
                    ' A longitude of exactly zero never passes for this state.
                    passed = False
                Case -1
                    If System.Math.Abs(LongMin) <= System.Math.Abs(Longitude) And 180 >= System.Math.Abs(Longitude) Then
                        passed = True
                    End If
            End Select

        End If


        Return passed


    End Function

    ''' <summary>
    ''' Checks that a latitude lies between the stored bounds for StateID, inclusive. For StateID 54
    ''' the comparison is reversed and passes when LatMax &lt;= Latitude &lt;= LatMin, so for that
    ''' ID the bounds are read the other way round; e.g. LatMax 10 and LatMin 20 accept 15.
    ''' </summary>
    Public Shared Function checkLatitude(ByVal Latitude As Double, ByVal StateID As Integer) As Boolean

        Dim passed As Boolean = False
        Dim longlat As New LongLat()
        longlat = LongLat.getLongLats(StateID)
        Dim latMAX As Double = longlat.LatMax
        Dim latMin As Double = longlat.LatMin

        If Not (StateID = 54) Then
            If latMin <= Latitude And latMAX >= Latitude Then
                passed = True
            End If
        Else
            If latMAX <= Latitude And latMin >= Latitude Then
                passed = True
            End If
        End If


        Return passed


    End Function

    ''' <summary>
    ''' Runs the saved query qryReportSDECommunity and returns its rows as table tblCommunityReport
    ''' inside a new DataSet. Unlike most methods here, it closes the connection it was handed once
    ''' the rows are loaded.
    ''' </summary>
    Public Shared Function getValuesForNewCommunityReport() As DataSet

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        Dim dstable As DataTable
        Dim reader As OleDbDataReader
        Dim ds As New DataSet

        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        cmd = New OleDbCommand
        ' CommandType.StoredProcedure makes the provider call the named saved query instead of
        ' treating the name as SQL text.
        cmd = New OleDbCommand("qryReportSDECommunity", cnn)
        cmd.CommandType = CommandType.StoredProcedure
        reader = cmd.ExecuteReader()

        dstable = New DataTable("tblCommunityReport")
        dstable.Load(reader)
        reader.Close()
        cnn.Close()

        ds.Tables.Add(dstable)

        Return ds

    End Function

    ''' <summary>
    ''' Same pattern as getValuesForNewCommunityReport for qryReportSDESummary, returning table
    ''' tblSummaryReport and closing the connection afterwards.
    ''' </summary>
    Public Shared Function getValuesForNewSummaryReport() As DataSet

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        Dim dstable As DataTable
        Dim reader As OleDbDataReader
        Dim ds As New DataSet

        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        cmd = New OleDbCommand
        cmd = New OleDbCommand("qryReportSDESummary", cnn)
        cmd.CommandType = CommandType.StoredProcedure
        reader = cmd.ExecuteReader()

        dstable = New DataTable("tblSummaryReport")
        dstable.Load(reader)
        reader.Close()
        cnn.Close()

        ds.Tables.Add(dstable)

        Return ds

    End Function

    ''' <summary>
    ''' Builds the search result as two tables, properties at index 0 and assessments at index 1.
    ''' Both are selected with the caller's SQL condition and sort and then narrowed to a
    ''' percent-damaged range. Empty minimum or maximum text defaults to 0 or 100 and sets the
    ''' matching flag. Percent text may carry a % sign, so "25 %" reads as 25; other non-numeric
    ''' text makes CDbl throw.
    ''' </summary>
    Public Shared Function getSearchByWhere(ByVal strWhere As String, ByVal tblName As String, ByVal MinPercentage As String, ByVal MaxPercentage As String) As DataSet

        Dim ds As New DataSet
        Dim maxPerc As Double = 0
        Dim minPerc As Double = 0
        Dim dsAssess As DataTable
        Dim cmdAssess As OleDbCommand
        Dim readerAssess As OleDbDataReader

        noMinValue = False
        noMaxValue = False


        ' After this defaulting both percentage strings are non-empty, so the range filter below
        ' is always built and applied.
        If MinPercentage = "" Then
            minPerc = 0
            noMinValue = True
            MinPercentage = "0 %"

        Else
            minPerc = CDbl(Replace(MinPercentage, "%", ""))

        End If

        If MaxPercentage = "" Then
            maxPerc = 100
            noMaxValue = True
            MaxPercentage = "100 %"
        Else
            maxPerc = CDbl(Replace(MaxPercentage, "%", ""))
        End If

        ' strWhere is SQL without the keyword, e.g. tblProperty.StructureType='X'; only non-blank
        ' text gets WHERE added, so empty input selects every property.
        If Len(Trim(strWhere)) > 0 Then
            strWhere = " where " & strWhere
        End If


        Dim sSort As String = ""

        Dim whereClause As String = ""

        ' Only these keys produce an ordering; any other value, including empty, leaves the rows
        ' unordered and ColumnSortOrder unused.
        Select Case PropertyColumnToSortBy
            Case "StructureType"
                sSort = " StructureType " & ColumnSortOrder
            Case "CommunityID"
                sSort = " CommunityID " & ColumnSortOrder
            Case "FirmPanelNumber"
                sSort = " FirmPanelNumber " & ColumnSortOrder
            Case "OwnerName"
                sSort = " tblPropertyAddress.FirstName+' '+tblPropertyAddress.LastName " & ColumnSortOrder
            Case "PropertyAddress"
                sSort = " tblPropertyAddress.AddressLine1+' '+tblPropertyAddress.AddressLine2 " & ColumnSortOrder
            Case "City"
                sSort = " City " & ColumnSortOrder
            Case "County"
                sSort = " County " & ColumnSortOrder
            Case "Zip"
                sSort = " Zip " & ColumnSortOrder
        End Select

        If sSort.Length > 0 Then
            sSort = " Order By " & sSort
        End If

        'Get all the properties
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection
        Dim dt As DataTable
        Dim reader As OleDbDataReader


        ' The LEFT JOINs keep properties that have no assessment, preview or NFIP row, so a
        ' property appears at least once per assessment, and once with a null PercentDamaged when
        ' it has none. The INNER JOINs on address, county, state and suffix still drop properties
        ' that lack those rows.
        Dim strPSsql As String = "SELECT "
        strPSsql += "tblProperty.PropertyID, tblProperty.StructureType, tblNFIPInfo.CommunityID, tblNFIPInfo.CommunityName, "
        strPSsql += "tblNFIPInfo.FirmPanelNumber, tblPropertyAddress.FirstName + ' ' + tblPropertyAddress.LastName as OwnersName, "
        strPSsql += "tblPropertyAddress.AddressLine1 + ' ' + tblPropertyAddress.AddressLine2 AS PropertyAddress,  "
        strPSsql += "tblPropertyAddress.City,tblCounty.County, tblPropertyAddress.Zip, tblAssessmentPreview.PercentDamaged "
        strPSsql += "FROM tblStreetSuffix "
        strPSsql += "INNER JOIN (tblState "
        strPSsql += "INNER JOIN (((tblProperty "
        strPSsql += "LEFT JOIN (tblAssessment "
        strPSsql += "LEFT JOIN tblAssessmentPreview ON tblAssessment.AssessmentID = tblAssessmentPreview.AssessmentID) "
        strPSsql += "ON tblProperty.PropertyID = tblAssessment.PropertyID) "
        strPSsql += "LEFT JOIN tblNFIPInfo "
        strPSsql += "ON tblProperty.PropertyID = tblNFIPInfo.PropertyID) "
        strPSsql += "INNER JOIN (tblCounty "
        strPSsql += "INNER JOIN tblPropertyAddress "
        strPSsql += "ON tblCounty.CountyID = tblPropertyAddress.CountyID) "
        strPSsql += "ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) "
        strPSsql += "ON tblState.StateID = tblPropertyAddress.StateID) "

        ' The caller's condition and the sort are appended to both queries, so both tables draw on
        ' the same rows of the same joins.
        strPSsql += "ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID " & strWhere & sSort

        cmd = New OleDbCommand(strPSsql, cnn)
        cmd.CommandType = CommandType.Text
        reader = cmd.ExecuteReader()
        dt = New DataTable("tblProperty")
        dt.Load(reader)
        reader.Close()


        ' Same joins as the property query, so each assessment row lines up with a property row;
        ' properties without assessments give rows with a null AssessmentID. PropID is a constant
        ' empty column that matches the layout of CreateAssesmentTable.
        Dim strAsessmentssql As String = "SELECT "
        strAsessmentssql += "tblAssessment.AssessmentID, tblProperty.PropertyID, tblAssessment.DateOfAssessment AS AssessmentDate, tblAssessmentPreview.PercentDamaged, "
        strAsessmentssql += "tblAssessmentPreview.InspectorName, tblProperty.StructureType AS StrucType, '' as PropID "
        strAsessmentssql += "FROM tblStreetSuffix "
        strAsessmentssql += "INNER JOIN (tblState "
        strAsessmentssql += "INNER JOIN (((tblProperty "
        strAsessmentssql += "LEFT JOIN (tblAssessment "
        strAsessmentssql += "LEFT JOIN tblAssessmentPreview ON tblAssessment.AssessmentID = tblAssessmentPreview.AssessmentID) "
        strAsessmentssql += "ON tblProperty.PropertyID = tblAssessment.PropertyID) "
        strAsessmentssql += "LEFT JOIN tblNFIPInfo "
        strAsessmentssql += "ON tblProperty.PropertyID = tblNFIPInfo.PropertyID) "
        strAsessmentssql += "INNER JOIN (tblCounty "
        strAsessmentssql += "INNER JOIN tblPropertyAddress "
        strAsessmentssql += "ON tblCounty.CountyID = tblPropertyAddress.CountyID) "
        strAsessmentssql += "ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) "
        strAsessmentssql += "ON tblState.StateID = tblPropertyAddress.StateID) "

        strAsessmentssql += "ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID " & strWhere & sSort

        ' Reuses the connection, which is possible only because the first reader was closed above.
        cmdAssess = New OleDbCommand(strAsessmentssql, cnn)
        cmdAssess.CommandType = CommandType.Text
        readerAssess = cmdAssess.ExecuteReader()
        dsAssess = New DataTable("tblAssesments")
        dsAssess.Load(readerAssess)
        readerAssess.Close()

        whereClause = ""

        ' Builds a DataView filter on the PD column added below, inclusive at both ends, e.g. "PD
        ' >= 20 and PD <= 50".
        If MinPercentage.Length > 0 And MaxPercentage.Length > 0 Then
            whereClause = "PD >= " & minPerc & " and PD <= " & maxPerc
        End If

        If MinPercentage.Length > 0 And MaxPercentage.Length = 0 Then
            whereClause = "PD >= " & minPerc
        End If

        If MinPercentage.Length = 0 And MaxPercentage.Length > 0 Then
            whereClause = "PD <= " & maxPerc
        End If


        Dim headerRow As DataRow
        Dim headerRowAssess As DataRow
        Dim theView As DataView
        Dim theView2 As DataView

        If MinPercentage.Length > 0 Or MaxPercentage.Length > 0 Then
            ' PD holds the numeric percentage so the filter compares numbers rather than text such
            ' as "35%".
            dt.Columns.Add("PD", Type.GetType("System.Decimal"))

            For Each headerRow In dt.Rows
                ' A property with no preview value gets 0, so it survives a minimum of 0 and is
                ' dropped by any higher minimum.
                If (IsDBNull(headerRow("PercentDamaged"))) Then
                    headerRow("PD") = 0.0
                ElseIf IsNumeric(Replace(headerRow("PercentDamaged"), "%", "")) Then
                    headerRow("PD") = CDec(Replace(headerRow("PercentDamaged"), "%", ""))
                Else
                    headerRow("PD") = 0.0
                End If
            Next
            dsAssess.Columns.Add("PD", Type.GetType("System.Decimal"))
            For Each headerRowAssess In dsAssess.Rows
                If (IsDBNull(headerRowAssess("PercentDamaged"))) Then
                    ' A missing preview value, which includes properties with no assessment at
                    ' all, becomes -1, so the row falls below any minimum and leaves the
                    ' assessment table.
                    headerRowAssess("PD") = -1.0
                ElseIf IsNumeric(Replace(headerRowAssess("PercentDamaged"), "%", "")) Then
                    headerRowAssess("PD") = CDec(Replace(headerRowAssess("PercentDamaged"), "%", ""))
                Else
                    ' Non-numeric text such as Data Entry Incomplete becomes 0 and therefore still
                    ' passes when the minimum is 0.
                    headerRowAssess("PD") = 0.0
                End If
            Next

            ' ToTable copies only the rows that pass the filter into new tables, which become the
            ' two results; no DataRelation is added between them here.
            theView2 = New DataView(dt, whereClause, "", DataViewRowState.CurrentRows)
            theView = New DataView(dsAssess, whereClause, "", DataViewRowState.CurrentRows)
            ds.Tables.Add(theView2.ToTable)
            ds.Tables.Add(theView.ToTable)

        Else
            ds.Tables.Add(dt)
            ds.Tables.Add(dsAssess)
        End If

        Return ds


    End Function

    ''' <summary>
    ''' Percent search that takes property rows from the saved query qryGetPropertySubQuery1,
    ''' applies strWhere to them as a DataView row filter rather than SQL, then builds the
    ''' assessment table row by row from each property's previews. Properties with no preview in
    ''' range are collected in propertyIDsToFilterOut and removed at the end, and the two tables are
    ''' linked by a DataRelation on PropertyID. A maximum above 100 matches neither branch and
    ''' returns an empty DataSet.
    ''' </summary>
    Public Shared Function getSearchByWhere_Old(ByVal strWhere As String, ByVal tblName As String, ByVal MinPercentage As String, ByVal MaxPercentage As String) As DataSet

        Dim ds As New DataSet
        Dim maxPerc As Double = 0
        Dim minPerc As Double = 0

        noMinValue = False
        noMaxValue = False
        filterByPercentDamaged = ""

        If MinPercentage = "" Then
            minPerc = 0
            noMinValue = True
        Else
            minPerc = CDbl(Replace(MinPercentage, "%", ""))
        End If

        If MaxPercentage = "" Then
            maxPerc = 100
            noMaxValue = True
        Else
            maxPerc = CDbl(Replace(MaxPercentage, "%", ""))
        End If

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        ' A maximum below 100 takes this branch, and its database errors are rethrown.
        If maxPerc < 100 Then

            filterOutPropertyIDForPropertyTable = ""
            propertyIDsToFilterOut = ""
            cmd = New OleDbCommand()
            cmd = New OleDbCommand("qryGetPropertySubQuery1", cnn)
            cmd.CommandType = CommandType.StoredProcedure

            Try

                Dim reader As OleDbDataReader
                Dim dtProperty As New DataTable("tblProperty")
                Dim dtwProperty As New DataTable("tblwProperty")
                Dim theViewProperty As DataView

                reader = cmd.ExecuteReader()


                dtwProperty.Load(reader)
                reader.Close()
                ' Closes the connection obtained above as soon as the rows are in memory.
                cmd.Connection.Close()


                ' strWhere must use DataView expression syntax against the saved query's columns,
                ' and the result is ordered by OwnerName.
                theViewProperty = New DataView(dtwProperty, strWhere, "OwnerName", DataViewRowState.CurrentRows)
                dtProperty = theViewProperty.ToTable()

                Dim dtAssessment As New DataTable("tblAssesments")
                ' Replaces the table created on the previous line, so the assessment table is the
                ' one named AssesmentTable, with PropertyID at column index 1.
                dtAssessment = CreateAssesmentTable()
                Dim headerRowProperty As DataRow
                Dim newrow As DataRow

                For Each headerRowProperty In dtProperty.Rows
                    Dim apc As New AssessmentPreviewCollection
                    apc = AssessmentPreview.getAssessmentPreviewsForProperty(headerRowProperty("PropertyID"))
                    For Each ap As AssessmentPreview In apc
                        ' With no range, every preview is listed; in this branch a maximum was
                        ' supplied, so the range path below is the one taken.
                        If (noMinValue And noMaxValue) Then
                            'if no percentage is selected for value, display all percentages of the selected property
                            newrow = dtAssessment.NewRow()
                            newrow("PropertyID") = headerRowProperty("PropertyID")
                            newrow("AssessmentID") = ap.AssessmentID
                            newrow("AssessmentDate") = ap.InspectionDate
                            newrow("PercentDamaged") = ap.PercentDamaged
                            newrow("InspectorName") = ap.InspectorName
                            newrow("StrucType") = headerRowProperty("StructureType")
                            dtAssessment.Rows.Add(newrow)
                        Else
                            If (ap.PercentDamaged <> "Data Entry Incomplete") Then
                                ' Percent text is compared after dropping the % sign, inclusive at
                                ' both ends, so "35%" is listed for a range of 20 to 50.
                                If (minPerc <= CDbl(Replace(ap.PercentDamaged, "%", "")) And maxPerc >= CDbl(Replace(ap.PercentDamaged, "%", ""))) Then
                                    ' if percentages are selected add only if they fall within the selected values
                                    newrow = dtAssessment.NewRow()
                                    newrow("PropertyID") = headerRowProperty("PropertyID")
                                    newrow("AssessmentID") = ap.AssessmentID
                                    newrow("AssessmentDate") = ap.InspectionDate
                                    newrow("PercentDamaged") = ap.PercentDamaged
                                    newrow("InspectorName") = ap.InspectorName
                                    newrow("StrucType") = headerRowProperty("StructureType")
                                    dtAssessment.Rows.Add(newrow)
                                Else
                                    'if property with out an assessment meeting this criteria changes this propertyid
                                    If Not hasAssessmentInRange(apc, minPerc, maxPerc) Then
                                        ' Reached only when none of the property's previews is in
                                        ' range, judged over the whole collection, so an
                                        ' out-of-range preview next to an in-range one does not
                                        ' remove the property.
                                        runningListOfPropIDsToFilterOut(headerRowProperty("PropertyID").ToString())
                                    End If
                                End If

                            Else
                                'if property with out an assessment meeting this criteria changes this propertyid
                                runningListOfPropIDsToFilterOut(headerRowProperty("PropertyID").ToString())
                            End If

                        End If
                    Next


                    ' In this branch a property with no previews at all is always marked.
                    If (apc.Count = 0) Then
                        'if another property with out an assessment meeting this criteria changes this propertyid
                        runningListOfPropIDsToFilterOut(headerRowProperty("PropertyID").ToString())
                    End If

                Next

                ' Turns the quoted list into a filter such as PropertyID NOT IN ('P1', 'P2'); when
                ' nothing was marked the filter stays empty and every property is kept.
                If (filterOutPropertyIDForPropertyTable = "" And Not (propertyIDsToFilterOut = "")) Then
                    filterOutPropertyIDForPropertyTable = filterOutPropertyIDForPropertyTable & " PropertyID NOT IN (" & propertyIDsToFilterOut & ")"
                End If


                Dim theViewProperty1 As DataView
                theViewProperty1 = New DataView(dtProperty, filterOutPropertyIDForPropertyTable, "", DataViewRowState.CurrentRows)
                dtProperty = theViewProperty1.ToTable()

                ds.Tables.Add(dtProperty)
                ds.Tables.Add(dtAssessment)

                Dim relation As DataRelation
                Dim primaryKeyColumn As DataColumn
                Dim foreignKeyColumn As DataColumn

                ' Links property column 0 to assessment column 1, the PropertyID column of
                ' CreateAssesmentTable. Creating the relation adds constraints, so the parent IDs
                ' must be unique and each assessment's PropertyID must have a property row, or Add
                ' throws.
                primaryKeyColumn = ds.Tables(0).Columns(0)
                foreignKeyColumn = ds.Tables(1).Columns(1)
                relation = New DataRelation("theRelation", primaryKeyColumn, foreignKeyColumn)
                ds.Relations.Add(relation)

            Catch ex As OleDbException
                Throw
            End Try
        ElseIf maxPerc = 100 Then

            ' A maximum of exactly 100, which an empty maximum also produces, runs this branch;
            ' its database errors are caught and dropped, so the DataSet may come back without
            ' tables.
            filterOutPropertyIDForPropertyTable = ""
            propertyIDsToFilterOut = ""
            Dim cmdProperty As OleDbCommand

            cmdProperty = New OleDbCommand()
            cmdProperty = New OleDbCommand("qryGetPropertySubQuery1", cnn)
            cmdProperty.CommandType = CommandType.StoredProcedure

            Try

                Dim readerProperty As OleDbDataReader
                Dim dtProperty As New DataTable("tblProperty")
                Dim dtwProperty As New DataTable("tblwProperty")
                Dim theViewProperty As DataView

                readerProperty = cmdProperty.ExecuteReader()


                dtwProperty.Load(readerProperty)
                readerProperty.Close()
                cmdProperty.Connection.Close()


                theViewProperty = New DataView(dtwProperty, strWhere, "OwnerName", DataViewRowState.CurrentRows)
                dtProperty = theViewProperty.ToTable()

                Dim dtAssessment As New DataTable("tblAssesments")
                dtAssessment = CreateAssesmentTable()
                Dim headerRowProperty As DataRow
                Dim newrow As DataRow

                For Each headerRowProperty In dtProperty.Rows
                    Dim apc As New AssessmentPreviewCollection
                    apc = AssessmentPreview.getAssessmentPreviewsForProperty(headerRowProperty("PropertyID"))
                    For Each ap As AssessmentPreview In apc
                        If (noMinValue And noMaxValue) Then
                            'if no percentage is selected for value, display all percentages of the selected property
                            newrow = dtAssessment.NewRow()
                            newrow("PropertyID") = headerRowProperty("PropertyID")
                            newrow("AssessmentID") = ap.AssessmentID
                            newrow("AssessmentDate") = ap.InspectionDate
                            newrow("PercentDamaged") = ap.PercentDamaged
                            newrow("InspectorName") = ap.InspectorName
                            newrow("StrucType") = headerRowProperty("StructureType")
                            dtAssessment.Rows.Add(newrow)
                        Else
                            If (ap.PercentDamaged <> "Data Entry Incomplete") Then
                                If (minPerc <= CDbl(Replace(ap.PercentDamaged, "%", "")) And maxPerc >= CDbl(Replace(ap.PercentDamaged, "%", ""))) Then
                                    ' if percentages are selected add only if they fall within the selected values
                                    newrow = dtAssessment.NewRow()
                                    newrow("PropertyID") = headerRowProperty("PropertyID")
                                    newrow("AssessmentID") = ap.AssessmentID
                                    newrow("AssessmentDate") = ap.InspectionDate
                                    newrow("PercentDamaged") = ap.PercentDamaged
                                    newrow("InspectorName") = ap.InspectorName
                                    newrow("StrucType") = headerRowProperty("StructureType")
                                    dtAssessment.Rows.Add(newrow)
                                Else
                                    'if property with out an assessment meeting this criteria changes this propertyid
                                    If Not hasAssessmentInRange(apc, minPerc, maxPerc) Then
                                        runningListOfPropIDsToFilterOut(headerRowProperty("PropertyID").ToString())
                                    End If
                                End If

                            Else
                                'if property with out an assessment meeting this criteria changes this propertyid
                                runningListOfPropIDsToFilterOut(headerRowProperty("PropertyID").ToString())
                            End If

                        End If
                    Next


                    ' Properties without previews are marked only when a range was given, so with
                    ' no range they stay in the result with no assessment rows.
                    If (noMinValue And noMaxValue) Then

                    Else
                        If (apc.Count = 0) Then
                            'if another property with out an assessment meeting this criteria changes this propertyid
                            runningListOfPropIDsToFilterOut(headerRowProperty("PropertyID").ToString())
                        End If
                    End If

                Next

                If (filterOutPropertyIDForPropertyTable = "" And Not (propertyIDsToFilterOut = "")) Then
                    filterOutPropertyIDForPropertyTable = filterOutPropertyIDForPropertyTable & " PropertyID NOT IN (" & propertyIDsToFilterOut & ")"
                End If

                Dim theViewProperty1 As New DataView
                ' Here the sort fields become a DataView sort, so PropertyColumnToSortBy must name
                ' a column of the property table.
                If Not (PropertyColumnToSortBy = "") Then
                    theViewProperty1 = New DataView(dtProperty, filterOutPropertyIDForPropertyTable, PropertyColumnToSortBy + " " + ColumnSortOrder, DataViewRowState.CurrentRows)
                Else
                    theViewProperty1 = New DataView(dtProperty, filterOutPropertyIDForPropertyTable, "", DataViewRowState.CurrentRows)
                End If
                dtProperty = theViewProperty1.ToTable()

                ' Applies the caller's filterOutAssessmentDate to the assessment rows, then clears
                ' it so the next search starts without it.
                Dim theViewAssessment As New DataView(dtAssessment, filterOutAssessmentDate, "", DataViewRowState.CurrentRows)
                dtAssessment = theViewAssessment.ToTable()
                filterOutAssessmentDate = ""


                ds.Tables.Add(dtProperty)
                ds.Tables.Add(dtAssessment)

                Dim relation As DataRelation
                Dim primaryKeyColumn As DataColumn
                Dim foreignKeyColumn As DataColumn

                primaryKeyColumn = ds.Tables(0).Columns(0)
                foreignKeyColumn = ds.Tables(1).Columns(1)
                relation = New DataRelation("theRelation", primaryKeyColumn, foreignKeyColumn)
                ds.Relations.Add(relation)

            Catch ex As OleDbException

            End Try

        End If

        Return ds
    End Function

    ''' <summary>
    ''' Appends a PropertyID to propertyIDsToFilterOut in quoted, comma-separated form, e.g. 'P1'
    ''' and then 'P1', 'P2'. Repeats are skipped by a text search of the existing list, and the ID
    ''' is wrapped in quotes as given.
    ''' </summary>
    Public Shared Sub runningListOfPropIDsToFilterOut(ByVal propID As String)
        If Not (propertyIDsToFilterOut.Contains(propID)) Then
            If (propertyIDsToFilterOut = "") Then
                propertyIDsToFilterOut = "'" & propID & "'"
            Else
                propertyIDsToFilterOut = propertyIDsToFilterOut & ", '" & propID & "'"
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same list format as runningListOfPropIDsToFilterOut, but written to propertyIDs and without
    ''' any repeat check, so adding the same ID twice lists it twice.
    ''' </summary>
    Public Shared Sub runningListOfPropIDs(ByVal propID As String)
        If (propertyIDs = "") Then
            propertyIDs = "'" & propID & "'"
        Else
            propertyIDs = propertyIDs & ", '" & propID & "'"
        End If
    End Sub


    ''' <summary>
    ''' Returns True on the first preview whose percent, read after removing %, lies within minPerc
    ''' to maxPerc inclusive. Previews marked Data Entry Incomplete are skipped, an empty collection
    ''' gives False, and any other non-numeric percent text makes CDbl throw.
    ''' </summary>
    Private Shared Function hasAssessmentInRange(ByVal apc As AssessmentPreviewCollection, ByVal minPerc As Double, ByVal maxPerc As Double) As Boolean
        For Each ap As AssessmentPreview In apc
            If (ap.PercentDamaged <> "Data Entry Incomplete") Then
                If (minPerc <= CDbl(Replace(ap.PercentDamaged, "%", "")) And maxPerc >= CDbl(Replace(ap.PercentDamaged, "%", ""))) Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Finds properties whose own custom field, or a custom field on one of their assessments,
    ''' equals CustomFieldString exactly for the given field. It returns them with all their
    ''' assessments as two related tables. Properties without an NFIP row are not found, because
    ''' both queries inner-join tblNFIPInfo.
    ''' </summary>
    Public Shared Function getSearchByCustomField(ByVal CustomFieldID As String, ByVal CustomFieldString As String, ByVal tblName As String) As DataSet

        Dim ds As New DataSet
        Dim dsProperty As DataTable
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String

        'Get the property information
        strsql = "SELECT tblProperty.PropertyID, tblProperty.StructureType, tblNFIPInfo.CommunityID, tblNFIPInfo.CommunityName, tblNFIPInfo.FirmPanelNumber, tblPropertyAddress.LastName+', '+tblPropertyAddress.FirstName AS OwnerName, tblPropertyAddress.AddressLine1+' '+tblPropertyAddress.AddressLine2+' '+tblStreetSuffix.StreetSuffix AS PropertyAddress, tblPropertyAddress.City, tblCounty.County, tblPropertyAddress.Zip, tblCustomField.CustomField, tblCustomField.CustomFieldID, tblProperty_CustomField.TheValue FROM (tblStreetSuffix INNER JOIN ((tblProperty INNER JOIN tblNFIPInfo ON tblProperty.PropertyID = tblNFIPInfo.PropertyID) INNER JOIN (tblCounty INNER JOIN tblPropertyAddress ON tblCounty.CountyID = tblPropertyAddress.CountyID) ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID) INNER JOIN (tblCustomField INNER JOIN tblProperty_CustomField ON tblCustomField.CustomFieldID = tblProperty_CustomField.CustomFieldID) ON tblProperty.PropertyID = tblProperty_CustomField.PropertyID WHERE (((tblCustomField.CustomFieldID)=?) AND ((tblProperty_CustomField.TheValue)=?))"

        ' Result columns by index are 0 PropertyID through 9 Zip, then 10 CustomField, 11
        ' CustomFieldID and 12 TheValue; the column removals below depend on this order.
        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("?", If(CustomFieldID, ""))
        cmd.Parameters.AddWithValue("?", If(CustomFieldString, ""))
        reader = cmd.ExecuteReader()
        dsProperty = New DataTable("tblProperty")

        Dim dsTempProperty As New DataTable("tblwProperty")
        dsTempProperty.Load(reader)
        reader.Close()

        'Get secondary property information
        'run through for those assessment fields

        Dim dtPropertyTemp As New DataTable
        ' Returns the same column layout, so its rows can be copied into this table through
        ' ItemArray.
        dtPropertyTemp = getSecondaryPropertyTable(CustomFieldID, CustomFieldString, tblName)

        Dim addRow As Boolean
        'build the complete property list
        For Each row As DataRow In dtPropertyTemp.Rows
            ' A secondary row is added only when its PropertyID is not already in the table;
            ' because added rows join the table being searched, a property matched by several
            ' assessments is added once.
            addRow = True
            For Each row1 As DataRow In dsTempProperty.Rows
                ' Values are compared as Objects, which VB resolves at run time by their actual
                ' types.
                If (row(0) = row1(0)) Then
                    addRow = False
                End If
            Next
            If (addRow) Then
                Dim newrow As DataRow
                newrow = dsTempProperty.NewRow()
                newrow.ItemArray = row.ItemArray
                dsTempProperty.Rows.Add(newrow)
            End If
        Next

        ' Sorts the merged rows by OwnerName, which in these queries is LastName, FirstName.
        Dim theView As New DataView(dsTempProperty, "", "OwnerName", DataViewRowState.CurrentRows)

        dsProperty = theView.ToTable()

        Dim dsAssessment As New DataTable("tblAssesments")
        dsAssessment = CreateAssesmentTable()

        ' Labels the TheValue column with the custom field's name from CustomFieldDB before the
        ' two ID columns are removed.
        dsProperty.Columns(12).Caption = CustomFieldDB.GetCustomField(CustomFieldID).CustomField
        ' Index 11 is removed before 10 so the second index still points at CustomField;
        ' afterwards TheValue sits at index 10.
        dsProperty.Columns.RemoveAt(11)
        dsProperty.Columns.RemoveAt(10)

        For Each newrow As DataRow In dsProperty.Rows
            ' Overwrites the shown value with the search text, which both queries matched with an
            ' equality test.
            newrow(10) = CustomFieldString
            Dim apc As New AssessmentPreviewCollection
            apc = AssessmentPreview.getAssessmentPreviewsForProperty(newrow("PropertyID"))
            ' Every preview of the property is listed, because no percent range applies in this
            ' search.
            For Each ap As AssessmentPreview In apc
                Dim newrow2 As DataRow
                newrow2 = dsAssessment.NewRow()
                newrow2("PropertyID") = newrow("PropertyID")
                newrow2("AssessmentID") = ap.AssessmentID
                newrow2("AssessmentDate") = ap.InspectionDate
                newrow2("PercentDamaged") = ap.PercentDamaged
                newrow2("InspectorName") = ap.InspectorName
                newrow2("StrucType") = newrow("StructureType")
                dsAssessment.Rows.Add(newrow2)
            Next
        Next

        ds.Tables.Add(dsProperty)
        ds.Tables.Add(dsAssessment)

        Dim relation As DataRelation
        Dim primaryKeyColumn As DataColumn
        Dim foreignKeyColumn As DataColumn

        ' Same relation as the percent search, from property column 0 to assessment column 1,
        ' which requires unique property IDs.
        primaryKeyColumn = ds.Tables(0).Columns(0)
        foreignKeyColumn = ds.Tables(1).Columns(1)
        relation = New DataRelation("theRelation", primaryKeyColumn, foreignKeyColumn)
        ds.Relations.Add(relation)

        Return ds


    End Function

    ''' <summary>
    ''' Finds properties through assessment-level custom values: one of the property's assessments
    ''' must hold exactly CustomFieldString for CustomFieldID. The columns match the property query
    ''' of getSearchByCustomField, and a property appears once per matching assessment.
    ''' </summary>
    Public Shared Function getSecondaryPropertyTable(ByVal CustomFieldID As String, ByVal CustomFieldString As String, ByVal tblName As String) As DataTable
        Dim dt As New DataTable
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String

        'Get the property information
        strsql = "SELECT tblProperty.PropertyID, tblProperty.StructureType, tblNFIPInfo.CommunityID, tblNFIPInfo.CommunityName, tblNFIPInfo.FirmPanelNumber, tblPropertyAddress.LastName+', '+tblPropertyAddress.FirstName AS OwnerName, tblPropertyAddress.AddressLine1+' '+tblPropertyAddress.AddressLine2+' '+tblStreetSuffix.StreetSuffix AS PropertyAddress, tblPropertyAddress.City, tblCounty.County, tblPropertyAddress.Zip, tblCustomField.CustomField, tblCustomField.CustomFieldID, tblAssessment_CustomField.TheValue FROM tblCustomField INNER JOIN (((tblStreetSuffix INNER JOIN ((tblProperty INNER JOIN tblNFIPInfo ON tblProperty.PropertyID = tblNFIPInfo.PropertyID) INNER JOIN (tblCounty INNER JOIN tblPropertyAddress ON tblCounty.CountyID = tblPropertyAddress.CountyID) ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID) INNER JOIN tblAssessment ON tblProperty.PropertyID = tblAssessment.PropertyID) INNER JOIN tblAssessment_CustomField ON tblAssessment.AssessmentID = tblAssessment_CustomField.AssessmentID) ON tblCustomField.CustomFieldID = tblAssessment_CustomField.CustomFieldID WHERE (((tblCustomField.CustomFieldID)=?) AND ((tblAssessment_CustomField.TheValue)=?))"

        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        cmd.Parameters.AddWithValue("?", If(CustomFieldID, ""))
        cmd.Parameters.AddWithValue("?", If(CustomFieldString, ""))
        reader = cmd.ExecuteReader()

        dt.Load(reader)
        reader.Close()

        Return dt

    End Function


    ''' <summary>
    ''' Creates the empty assessment table used by the searches, with seven String columns in the
    ''' order AssessmentID, PropertyID, AssessmentDate, PercentDamaged, InspectorName, StrucType,
    ''' PropID. PropertyID must stay at index 1, because the searches build their DataRelation from
    ''' Columns(1).
    ''' </summary>
    Public Shared Function CreateAssesmentTable() As DataTable
        Dim dtAssessment As New DataTable("AssesmentTable")

        'Create columns for assessment table
        Dim column As DataColumn
        Dim columnPropertyID As DataColumn
        Dim columnDate As DataColumn
        Dim columnPercent As DataColumn
        Dim columnInspectorName As DataColumn
        Dim columnStructType As DataColumn
        Dim columnProptoSDEversion As DataColumn

        column = New DataColumn("AssessmentID")
        column.DataType = Type.GetType("System.String")
        dtAssessment.Columns.Add(column)

        columnPropertyID = New DataColumn("PropertyID")
        columnPropertyID.DataType = Type.GetType("System.String")
        dtAssessment.Columns.Add(columnPropertyID)

        ' Dates are stored as text in this table, so DataView filters on AssessmentDate compare
        ' strings.
        columnDate = New DataColumn("AssessmentDate")
        columnDate.DataType = Type.GetType("System.String")
        dtAssessment.Columns.Add(columnDate)

        columnPercent = New DataColumn("PercentDamaged")
        columnPercent.DataType = Type.GetType("System.String")
        dtAssessment.Columns.Add(columnPercent)

        columnInspectorName = New DataColumn("InspectorName")
        columnInspectorName.DataType = Type.GetType("System.String")
        dtAssessment.Columns.Add(columnInspectorName)

        columnStructType = New DataColumn("StrucType")
        columnStructType.DataType = Type.GetType("System.String")
        dtAssessment.Columns.Add(columnStructType)

        columnProptoSDEversion = New DataColumn("PropID")
        columnProptoSDEversion.DataType = Type.GetType("System.String")
        dtAssessment.Columns.Add(columnProptoSDEversion)

        Return dtAssessment

    End Function

    ''' <summary>
    ''' Returns PropertyID, AssessmentID, TheValue and CustomFieldID for assessments whose value of
    ''' the given custom field contains searchCriteria. All rows are loaded first and then filtered
    ''' in memory through a DataView that is sorted by the value.
    ''' </summary>
    Public Shared Function getCustomFields(ByVal searchCriteria As String, ByVal theCustomFieldID As String) As DataTable
        ' create a datatable
        Dim dtSearchTable As New DataTable

        Dim cmdSearchTable As OleDbCommand
        Dim cnnSearchTable As OleDbConnection
        cnnSearchTable = New OleDbConnection
        cnnSearchTable = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim readerSearchTable As OleDbDataReader
        Dim strsqlSearchTable As String
        'Retreive the property Id and assessment id
        strsqlSearchTable = "SELECT tblProperty.PropertyID, tblAssessment.AssessmentID, tblAssessment_CustomField.TheValue, tblCustomField.CustomFieldID" & _
                            " FROM tblProperty INNER JOIN (tblCustomField INNER JOIN (tblAssessment INNER JOIN tblAssessment_CustomField " & _
                            "ON tblAssessment.AssessmentID = tblAssessment_CustomField.AssessmentID) ON tblCustomField.CustomFieldID = tblAssessment_CustomField.CustomFieldID) " & _
                             "ON tblProperty.PropertyID = tblAssessment.PropertyID"

        cmdSearchTable = New OleDbCommand(strsqlSearchTable, cnnSearchTable)
        cmdSearchTable.CommandType = CommandType.Text
        readerSearchTable = cmdSearchTable.ExecuteReader()

        Dim dtSearchTableTemp As DataTable = New DataTable("tblTempCustom")

        'load our place holder datatable
        Dim dtGetCustoms As New DataTable("tblwCustom")

        dtGetCustoms.Load(readerSearchTable)
        readerSearchTable.Close()

        Dim szFilter As String
        ' The LIKE pattern wraps the search text in %, so it matches anywhere in the value, and
        ' sQuote keeps quotes in the text inside the literal. Empty text matches every non-null
        ' value, the field ID is compared as quoted text, and * or % in the search text act as
        ' wildcards.
        szFilter = "CustomFieldID='" & theCustomFieldID & "' AND TheValue LIKE '%" & sQuote(searchCriteria) & "%'"
        Dim theCustomView As New DataView(dtGetCustoms, szFilter, "theValue", DataViewRowState.CurrentRows)

        dtSearchTableTemp = theCustomView.ToTable()

        Return dtSearchTableTemp

    End Function

    ''' <summary>
    ''' Export variant of getSearchByWhere that joins four filter fragments with "and" into a SQL
    ''' WHERE clause instead of taking one condition. Its joins are inner, so only properties with
    ''' an assessment, a preview row and NFIP information appear, once per assessment. Percent
    ''' handling and the two returned tables follow getSearchByWhere, without a DataRelation.
    ''' </summary>
    Public Shared Function getSearchByWhereForExport(ByVal strWhere As String, ByVal tblName As String, ByVal filterByStructureType As String, ByVal filterByAssessmentDate As String, ByVal MinPercentage As String, ByVal MaxPercentage As String, ByVal filterByNFIPInfo As String, ByVal filterByPropertyInfo As String) As DataSet

        Dim ds As New DataSet
        Dim maxPerc As Double = 0
        Dim minPerc As Double = 0
        Dim dsAssess As DataTable
        Dim cmdAssess As OleDbCommand
        Dim readerAssess As OleDbDataReader

        noMinValue = False
        noMaxValue = False


        If MinPercentage = "" Then
            minPerc = 0
            noMinValue = True
            MinPercentage = "0 %"

        Else
            minPerc = CDbl(Replace(MinPercentage, "%", ""))

        End If

        If MaxPercentage = "" Then
            maxPerc = 100
            noMaxValue = True
            MaxPercentage = "100 %"
        Else
            maxPerc = CDbl(Replace(MaxPercentage, "%", ""))
        End If

        'Create the filter strings for the property table and the assessment table
        Dim whereClause As String = ""

        ' Each non-empty fragment must be SQL that is valid against the joined tables, and each
        ' one gets " and " appended.
        If filterByStructureType.Length > 0 Then
            whereClause = whereClause & filterByStructureType & " and "
        End If

        If filterByAssessmentDate.Length > 0 Then
            whereClause = whereClause & filterByAssessmentDate & " and "
        End If

        If filterByNFIPInfo.Length > 0 Then
            whereClause = whereClause & filterByNFIPInfo & " and "
        End If

        If filterByPropertyInfo.Length > 0 Then
            whereClause = whereClause & filterByPropertyInfo & " and "
        End If
        If whereClause.Length > 0 Then
            ' Mid drops the last four characters, the trailing "and ", so "X = 1 and " becomes "X
            ' = 1 " and the clause reads " where X = 1 ".
            whereClause = " where " & Mid(whereClause, 1, whereClause.Length - 4)
        Else
            whereClause = ""
        End If


        'Get all the properties
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection
        Dim dt As DataTable
        Dim reader As OleDbDataReader

        Dim strsql1 As String = "SELECT "
        ' PropertyID comes from tblAssessment here, and the inner join makes it equal to
        ' tblProperty.PropertyID.
        strsql1 += "tblAssessment.PropertyID, tblProperty.StructureType, tblPropertyAddress.FirstName + ' ' + tblPropertyAddress.LastName as OwnersName, "
        strsql1 += "tblPropertyAddress.AddressLine1 + ' ' + tblPropertyAddress.AddressLine2 AS StreetAddress, tblPropertyAddress.City,tblCounty.County, "
        strsql1 += "tblPropertyAddress.Zip, tblNFIPInfo.CommunityName, tblNFIPInfo.CommunityID, tblNFIPInfo.FirmPanelNumber, tblAssessmentPreview.PercentDamaged "
        strsql1 += "FROM tblStreetSuffix "
        strsql1 += "INNER JOIN (tblState "
        strsql1 += "INNER JOIN (((tblProperty "
        strsql1 += "INNER JOIN (tblAssessment "
        strsql1 += "INNER JOIN tblAssessmentPreview "
        strsql1 += "ON tblAssessment.AssessmentID = tblAssessmentPreview.AssessmentID) "
        strsql1 += "ON tblProperty.PropertyID = tblAssessment.PropertyID) "
        strsql1 += "INNER JOIN tblNFIPInfo "
        strsql1 += "ON tblProperty.PropertyID = tblNFIPInfo.PropertyID) "
        strsql1 += "INNER JOIN (tblCounty INNER JOIN tblPropertyAddress "
        strsql1 += "ON tblCounty.CountyID = tblPropertyAddress.CountyID) "
        strsql1 += "ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) "
        strsql1 += "ON tblState.StateID = tblPropertyAddress.StateID) "
        strsql1 += "ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID " & whereClause

        cmd = New OleDbCommand(strsql1, cnn)
        cmd.CommandType = CommandType.Text
        reader = cmd.ExecuteReader()
        dt = New DataTable("tblProperty")
        dt.Load(reader)
        reader.Close()

        Dim strAsessmentssql As String = "SELECT "
        strAsessmentssql += "tblAssessment.AssessmentID, tblAssessment.PropertyID, tblAssessment.DateOfAssessment AS AssessmentDate, tblAssessmentPreview.PercentDamaged, "
        strAsessmentssql += "tblAssessmentPreview.InspectorName, tblProperty.StructureType AS StrucType, '' as PropID "
        strAsessmentssql += "FROM tblStreetSuffix "
        strAsessmentssql += "INNER JOIN (tblState "
        strAsessmentssql += "INNER JOIN (((tblProperty "
        strAsessmentssql += "INNER JOIN (tblAssessment "
        strAsessmentssql += "INNER JOIN tblAssessmentPreview "
        strAsessmentssql += "ON tblAssessment.AssessmentID = tblAssessmentPreview.AssessmentID) "
        strAsessmentssql += "ON tblProperty.PropertyID = tblAssessment.PropertyID) "
        strAsessmentssql += "INNER JOIN tblNFIPInfo "
        strAsessmentssql += "ON tblProperty.PropertyID = tblNFIPInfo.PropertyID) "
        strAsessmentssql += "INNER JOIN (tblCounty INNER JOIN tblPropertyAddress "
        strAsessmentssql += "ON tblCounty.CountyID = tblPropertyAddress.CountyID) "
        strAsessmentssql += "ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) "
        strAsessmentssql += "ON tblState.StateID = tblPropertyAddress.StateID) "
        ' Both queries use the same joins and WHERE clause, so their rows correspond one to one.
        strAsessmentssql += "ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID " & whereClause


        cmdAssess = New OleDbCommand(strAsessmentssql, cnn)
        cmdAssess.CommandType = CommandType.Text
        readerAssess = cmdAssess.ExecuteReader()
        dsAssess = New DataTable("tblAssesments")
        dsAssess.Load(readerAssess)
        readerAssess.Close()

        whereClause = ""

        If MinPercentage.Length > 0 And MaxPercentage.Length > 0 Then
            whereClause = "PD >= " & minPerc & " and PD <= " & maxPerc
        End If

        If MinPercentage.Length > 0 And MaxPercentage.Length = 0 Then
            whereClause = "PD >= " & minPerc
        End If

        If MinPercentage.Length = 0 And MaxPercentage.Length > 0 Then
            whereClause = "PD <= " & maxPerc
        End If


        Dim headerRow As DataRow
        Dim headerRowAssess As DataRow
        Dim theView As DataView
        Dim theView2 As DataView
        If MinPercentage.Length > 0 Or MaxPercentage.Length > 0 Then
            dt.Columns.Add("PD", Type.GetType("System.Decimal"))

            For Each headerRow In dt.Rows
                ' Non-numeric percent text becomes 0, so such rows pass only when the minimum is
                ' 0.
                If IsNumeric(Replace(headerRow("PercentDamaged"), "%", "")) Then
                    headerRow("PD") = CDec(Replace(headerRow("PercentDamaged"), "%", ""))
                Else
                    headerRow("PD") = 0.0
                End If
            Next

            dsAssess.Columns.Add("PD", Type.GetType("System.Decimal"))

            For Each headerRowAssess In dsAssess.Rows
                ' Same conversion for the assessment rows; unlike getSearchByWhere, no row is
                ' given -1 here.
                If IsNumeric(Replace(headerRowAssess("PercentDamaged"), "%", "")) Then
                    headerRowAssess("PD") = CDec(Replace(headerRowAssess("PercentDamaged"), "%", ""))
                Else
                    headerRowAssess("PD") = 0.0
                End If
            Next

            theView2 = New DataView(dt, whereClause, "", DataViewRowState.CurrentRows)
            theView = New DataView(dsAssess, whereClause, "", DataViewRowState.CurrentRows)

            ds.Tables.Add(theView2.ToTable)
            ds.Tables.Add(theView.ToTable)
        Else
            ds.Tables.Add(dt)
            ds.Tables.Add(dsAssess)
        End If

        Return ds
    End Function

    ''' <summary>
    ''' Export search that selects properties with the caller's SQL tail strWhere and narrows them
    ''' with DataView filters for structure type, NFIP and property info. It then lists each
    ''' property's assessments that are not previews and fall in the percent range. Properties left
    ''' with no listed assessment are removed, and the two tables are linked on PropertyID.
    ''' </summary>
    Public Shared Function getSearchByWhereForExport_old(ByVal strWhere As String, ByVal tblName As String, ByVal filterByStructureType As String, ByVal filterByAssessmentDate As String, ByVal MinPercentage As String, ByVal MaxPercentage As String, ByVal filterByNFIPInfo As String, ByVal filterByPropertyInfo As String) As DataSet

        Dim ds As New DataSet
        Dim maxPerc As Double = 0
        Dim minPerc As Double = 0

        noMinValue = False
        noMaxValue = False


        If MinPercentage = "" Then
            minPerc = 0
            noMinValue = True
        Else
            minPerc = CDbl(Replace(MinPercentage, "%", ""))
        End If

        If MaxPercentage = "" Then
            maxPerc = 100
            noMaxValue = True
        Else
            maxPerc = CDbl(Replace(MaxPercentage, "%", ""))
        End If

        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim reader As OleDbDataReader
        Dim strsql As String


        ' The two queries differ only in the alias of the structure type column, StructureType
        ' when a structure filter is given and Structure Type otherwise; the StrucType assignments
        ' below pick the matching name.
        If Not (filterByStructureType = "") Then
            strsql = "SELECT tblProperty.PropertyID, tblProperty.StructureType AS [StructureType], tblPropertyAddress.FirstName+' '+tblPropertyAddress.LastName AS [OwnersName], tblPropertyAddress.AddressLine1+' '+tblPropertyAddress.AddressLine2+' '+tblStreetSuffix.StreetSuffix AS [StreetAddress], tblPropertyAddress.City, tblCounty.County, tblPropertyAddress.Zip, tblNFIPInfo.CommunityName " _
            & ", tblNFIPInfo.CommunityID, tblNFIPInfo.FirmPanelNumber" _
            & " FROM (tblStreetSuffix INNER JOIN (tblProperty INNER JOIN (tblCounty INNER JOIN tblPropertyAddress ON tblCounty.CountyID = tblPropertyAddress.CountyID) ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID ) INNER JOIN tblNFIPInfo ON  tblProperty.PropertyID = tblNFIPInfo.PropertyID " _
            & strWhere
        Else
            strsql = "SELECT tblProperty.PropertyID, tblProperty.StructureType AS [Structure Type], tblPropertyAddress.FirstName+' '+tblPropertyAddress.LastName AS [OwnersName], tblPropertyAddress.AddressLine1+' '+tblPropertyAddress.AddressLine2+' '+tblStreetSuffix.StreetSuffix AS [StreetAddress], tblPropertyAddress.City, tblCounty.County, tblPropertyAddress.Zip, tblNFIPInfo.CommunityName " _
            & ", tblNFIPInfo.CommunityID, tblNFIPInfo.FirmPanelNumber" _
            & " FROM (tblStreetSuffix INNER JOIN (tblProperty INNER JOIN (tblCounty INNER JOIN tblPropertyAddress ON tblCounty.CountyID = tblPropertyAddress.CountyID) ON tblProperty.PropertyID = tblPropertyAddress.PropertyID) ON tblStreetSuffix.StreetSuffixID = tblPropertyAddress.StreetSuffixID ) INNER JOIN tblNFIPInfo ON  tblProperty.PropertyID = tblNFIPInfo.PropertyID " _
            & strWhere
        End If

        ' strWhere is appended directly after the joins, so any condition must bring its own WHERE
        ' keyword.
        cmd = New OleDbCommand(strsql, cnn)
        cmd.CommandType = CommandType.Text
        reader = cmd.ExecuteReader()


        Dim propertyDS As New DataTable("tblProperty")
        propertyDS.Load(reader)
        reader.Close()

        'filter by Structure Type
        Dim theView As New DataView(propertyDS, filterByStructureType, "", DataViewRowState.CurrentRows)

        ' These three filters use DataView expression syntax on the loaded columns, and an empty
        ' filter keeps every row.
        propertyDS = theView.ToTable

        'filter by NFIP info
        Dim theView5 As New DataView(propertyDS, filterByNFIPInfo, "", DataViewRowState.CurrentRows)

        propertyDS = theView5.ToTable

        'filter property info
        Dim theView6 As New DataView(propertyDS, filterByPropertyInfo, "", DataViewRowState.CurrentRows)

        propertyDS = theView6.ToTable

        Dim propertiesWithAssessmentsInspectionDate As New ArrayList
        Dim inspectionDateAssessCount As Integer = 0
        Dim amountFilteredOut As Integer = 0
        'filter property table by assessment date
        'first put all properties into new data table that fall within the date range...meaning there is 
        'an assessment in this range

        Dim dsAssessmentTemp As New DataTable("tblAssesments")
        dsAssessmentTemp = CreateAssesmentTable()

        For Each row As DataRow In propertyDS.Rows
            Dim apc As New AssessmentPreviewCollection
            ' The full Assessment is loaded for each preview, and only those whose IsPreview is
            ' False are considered.
            apc = AssessmentPreview.getAssessmentPreviewsForProperty(row("PropertyID"))
            For Each ap As AssessmentPreview In apc
                inspectionDateAssessCount = 0
                Dim amyAssessment As New Assessment
                amyAssessment = Assessment.GetAssessment(ap.AssessmentID)

                If Not (amyAssessment.IsPreview) Then
                    If (noMinValue And noMaxValue) Then
                        'if no percentage is selected for value, display all percentages of the selected property
                        Dim newrow As DataRow
                        newrow = dsAssessmentTemp.NewRow()
                        newrow("PropertyID") = row("PropertyID")
                        newrow("AssessmentID") = ap.AssessmentID
                        newrow("AssessmentDate") = ap.InspectionDate
                        newrow("PercentDamaged") = ap.PercentDamaged
                        newrow("InspectorName") = ap.InspectorName
                        If (filterByStructureType <> "") Then
                            newrow("StrucType") = row("StructureType")
                        Else
                            newrow("StrucType") = row("Structure Type")
                        End If
                        dsAssessmentTemp.Rows.Add(newrow)
                        inspectionDateAssessCount = inspectionDateAssessCount + 1
                    Else
                        If (ap.PercentDamaged <> "Data Entry Incomplete") Then
                            ' Same inclusive percent test as hasAssessmentInRange; previews marked
                            ' Data Entry Incomplete are never listed when a range is given.
                            If (minPerc <= CDbl(Replace(ap.PercentDamaged, "%", "")) And maxPerc >= CDbl(Replace(ap.PercentDamaged, "%", ""))) Then
                                ' if percentages are selected add only if they fall within the selected values

                                Dim newrow As DataRow
                                newrow = dsAssessmentTemp.NewRow()
                                newrow("PropertyID") = row("PropertyID")
                                newrow("AssessmentID") = ap.AssessmentID
                                newrow("AssessmentDate") = ap.InspectionDate
                                newrow("PercentDamaged") = ap.PercentDamaged
                                newrow("InspectorName") = ap.InspectorName
                                If (filterByStructureType <> "") Then
                                    newrow("StrucType") = row("StructureType")
                                Else
                                    newrow("StrucType") = row("Structure Type")
                                End If
                                dsAssessmentTemp.Rows.Add(newrow)
                                inspectionDateAssessCount = inspectionDateAssessCount + 1
                            End If
                        End If

                    End If
                End If
            Next

            ' A flagged property is appended, and the shared arrayOfPropertyIds is replaced with
            ' the whole list so far; amountFilteredOut tracks its length so the code below uses
            ' only this call's IDs.
            If (inspectionDateAssessCount < 1) Then
                propertiesWithAssessmentsInspectionDate.Add(row("PropertyID"))
                arrayOfPropertyIds = propertiesWithAssessmentsInspectionDate.ToArray()
                amountFilteredOut = arrayOfPropertyIds.Length
            End If

        Next

        Dim tempPropertyIDs As String = ""
        Dim count As Integer = 0
        If amountFilteredOut > 0 Then

            For Each thePropertyID As Object In arrayOfPropertyIds
                If (tempPropertyIDs = "") Then
                    ' NOT LIKE with * on both sides removes every property whose ID contains the
                    ' flagged ID as a substring.
                    tempPropertyIDs = tempPropertyIDs + (" PropertyID NOT LIKE '*" + arrayOfPropertyIds(count) + "*'")
                Else
                    tempPropertyIDs = tempPropertyIDs + (" AND PropertyID NOT LIKE '*" + arrayOfPropertyIds(count) + "*'")

                End If

                ' Each pass filters on one ID and then clears the condition, so properties are
                ' removed one flagged ID at a time.
                Dim theView3 As New DataView(propertyDS, tempPropertyIDs, "", DataViewRowState.CurrentRows)
                propertyDS = theView3.ToTable

                tempPropertyIDs = ""

                count = count + 1

            Next

        End If


        ' filterByAssessmentDate is applied as a DataView filter over the String columns of
        ' CreateAssesmentTable.
        Dim theView2 As New DataView(dsAssessmentTemp, filterByAssessmentDate, "", DataViewRowState.CurrentRows)


        dsAssessmentTemp = theView2.ToTable

        Dim theView4 As New DataView(dsAssessmentTemp, tempPropertyIDs, "", DataViewRowState.CurrentRows)


        dsAssessmentTemp = theView4.ToTable

        'this should remove all property records that dont have an assessment
        For Each row2 As DataRow In propertyDS.Rows
            ' Properties with no remaining assessment row after the percent and date filtering are
            ' deleted from the property table.
            If Not (hasAssessment(row2("PropertyID").ToString, dsAssessmentTemp)) Then
                row2.Delete()
            End If
        Next

        'show all assessments for the selected properties
        ds.Tables.Add(propertyDS)
        ds.Tables.Add(dsAssessmentTemp)

        Dim relation As DataRelation
        Dim primaryKeyColumn As DataColumn
        Dim foreignKeyColumn As DataColumn

        ' Property column 0 is PropertyID from the query; the relation requires those IDs to be
        ' unique and each assessment's PropertyID to match a property.
        primaryKeyColumn = ds.Tables(0).Columns(0)
        foreignKeyColumn = ds.Tables(1).Columns(1)
        relation = New DataRelation("theRelation", primaryKeyColumn, foreignKeyColumn)
        ds.Relations.Add(relation)

        Return ds

    End Function

    ''' <summary>
    ''' Linear scan that compares the text form of each row's PropertyID with the given ID, stops at
    ''' the first match and returns False for an empty table.
    ''' </summary>
    Public Shared Function hasAssessment(ByVal PropertyID As String, ByVal AssessmentTable As DataTable) As Boolean
        Dim returnValue As Boolean = False
        For Each row As DataRow In AssessmentTable.Rows
            If (row("PropertyID").ToString = PropertyID) Then
                returnValue = True
                Exit For
            End If
        Next
        Return returnValue

    End Function

    ''' <summary>
    ''' Returns the folder the application runs from. Before that, it opens
    ''' dbSubstantialDamageEstimator.mdb in that folder with the Jet 4.0 OLE DB provider and reads
    ''' the first tblDatabaseInfo row, so a missing or unreadable file throws instead of returning.
    ''' </summary>
    Public Shared Function getDataPath() As String

        Dim myPath As String
        Dim fileNameAndPath As String
        Dim ServerConnectionString, DatabaseType As String
        Dim theReader As OleDbDataReader
        Dim cmd As OleDbCommand
        Dim cnn As OleDbConnection

        myPath = My.Application.Info.DirectoryPath

        'Get database path from database
        fileNameAndPath = "Provider=Microsoft.Jet.OleDb.4.0;Data Source=" + myPath + "\dbSubstantialDamageEstimator.mdb"

        cnn = New OleDbConnection(fileNameAndPath)

        DatabaseType = ""
        ServerConnectionString = ""

        Dim strsql As String
        cnn.Open()
        ' TOP 1 limits the read to one row, and null DatabaseType or ServerConnectionString values
        ' leave the empty defaults in place.
        strsql = "SELECT top 1 * from tblDatabaseInfo"
        cmd = New OleDbCommand(strsql, cnn)
        theReader = cmd.ExecuteReader()


        While theReader.Read
            If Not (IsDBNull(theReader("DatabaseType"))) Then
                DatabaseType = theReader("DatabaseType")
            End If
            If Not (IsDBNull(theReader("ServerConnectionString"))) Then
                ServerConnectionString = theReader("ServerConnectionString")
            End If
        End While

        theReader.Close()
        cnn.Close()

        Return myPath

    End Function

    ''' <summary>
    ''' Lists each inspector name once, sorted, taking only tblInspector rows whose AssessmentID
    ''' matches an assessment.
    ''' </summary>
    Public Shared Function getAllTeams() As DataTable
        'create a datatable
        Dim dtTeamsTable As DataTable
        Dim cmdTeamsTable As OleDbCommand
        Dim cnnTeamsTable As OleDbConnection
        cnnTeamsTable = New OleDbConnection
        cnnTeamsTable = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim readerTeamsTable As OleDbDataReader
        Dim strsqlTeamsTable As String

        strsqlTeamsTable = "SELECT DISTINCT tblInspector.InspectorName "
        strsqlTeamsTable += "FROM tblAssessment INNER JOIN tblInspector ON tblAssessment.AssessmentID = tblInspector.AssessmentID "
        strsqlTeamsTable += "ORDER BY tblInspector.InspectorName "

        cmdTeamsTable = New OleDbCommand(strsqlTeamsTable, cnnTeamsTable)
        cmdTeamsTable.CommandType = CommandType.Text
        readerTeamsTable = cmdTeamsTable.ExecuteReader()

        dtTeamsTable = New DataTable("tblTeams")

        dtTeamsTable.Load(readerTeamsTable)
        readerTeamsTable.Close()

        Return dtTeamsTable

    End Function

    ''' <summary>
    ''' Returns True when the text parses in any format the Guid(String) constructor accepts;
    ''' Nothing or badly formed text raises an exception that becomes False.
    ''' </summary>
    Public Shared Function isGUID(ByVal guid As String) As Boolean

        Try
            Dim newGuid As New Guid(guid)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads every row of the saved query qryBulkEditor into an unnamed table whose columns are
    ''' whatever that query returns.
    ''' </summary>
    Public Shared Function getAllBulkEditorRecords() As DataTable
        ''create a datatable
        Dim dtBulkEditorTable As DataTable
        Dim cmdBulkEditorTable As OleDbCommand
        Dim cnnBulkEditorTable As OleDbConnection
        cnnBulkEditorTable = New OleDbConnection
        cnnBulkEditorTable = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        cmdBulkEditorTable = New OleDbCommand("qryBulkEditor", cnnBulkEditorTable)
        cmdBulkEditorTable.CommandType = CommandType.StoredProcedure

        'create a reader
        Dim readerBulkEditorTable As OleDbDataReader = cmdBulkEditorTable.ExecuteReader()

        dtBulkEditorTable = New DataTable()
        dtBulkEditorTable.Load(readerBulkEditorTable)
        readerBulkEditorTable.Close()

        Return dtBulkEditorTable

    End Function

    ''' <summary>
    ''' Same as getAllBulkEditorRecords, but for the saved query qryDamageItems.
    ''' </summary>
    Public Shared Function getAllDamagedItems() As DataTable
        ''create a datatable
        Dim dtDamageItemsTable As DataTable
        Dim cmdDamageItemsTable As OleDbCommand
        Dim cnnDamageItemsTable As OleDbConnection
        cnnDamageItemsTable = New OleDbConnection
        cnnDamageItemsTable = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        cmdDamageItemsTable = New OleDbCommand("qryDamageItems", cnnDamageItemsTable)
        cmdDamageItemsTable.CommandType = CommandType.StoredProcedure

        'create a reader
        Dim readerDamageItemsTable As OleDbDataReader = cmdDamageItemsTable.ExecuteReader()

        dtDamageItemsTable = New DataTable()
        dtDamageItemsTable.Load(readerDamageItemsTable)
        readerDamageItemsTable.Close()

        Return dtDamageItemsTable

    End Function

    ''' <summary>
    ''' Returns every row and column of tblDamage.
    ''' </summary>
    Public Shared Function getAllDamagedItemType() As DataTable
        ''create a datatable
        Dim dtDamageItemsTable As DataTable
        Dim cmdDamageItemsTable As OleDbCommand
        Dim cnnDamageItemsTable As OleDbConnection
        cnnDamageItemsTable = New OleDbConnection
        cnnDamageItemsTable = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        cmdDamageItemsTable = New OleDbCommand("Select * from tblDamage", cnnDamageItemsTable)
        cmdDamageItemsTable.CommandType = CommandType.Text

        'create a reader
        Dim readerDamageItemsTable As OleDbDataReader = cmdDamageItemsTable.ExecuteReader()

        dtDamageItemsTable = New DataTable()
        dtDamageItemsTable.Load(readerDamageItemsTable)
        readerDamageItemsTable.Close()

        Return dtDamageItemsTable

    End Function

    ''' <summary>
    ''' Updates one column of one row in any table. Table and column names go into the SQL text,
    ''' since OLE DB parameters carry only values, while the new value and the key travel as
    ''' positional parameters in that order. Callers must pass real table and column names, Nothing
    ''' values are sent as empty strings, and no row changes when the key matches nothing.
    ''' </summary>
    Public Shared Sub UpdateBulkDataEdits(ByVal fieldName As String, ByVal DataValue As String, ByVal TableName As String, ByVal UniqueID As String, ByVal UniqueFieldName As String)
        Dim cmdInsert As OleDbCommand
        Dim cnnInsert As OleDbConnection
        cnnInsert = New OleDbConnection
        cnnInsert = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim strsqlInsert As String
        strsqlInsert = "UPDATE " & TableName & " SET " & fieldName & "  = ?"
        strsqlInsert = strsqlInsert & " WHERE " & UniqueFieldName & "=?;"

        cmdInsert = New OleDbCommand(strsqlInsert, cnnInsert)
        cmdInsert.CommandType = CommandType.Text
        cmdInsert.Parameters.AddWithValue("?", If(DataValue, ""))
        cmdInsert.Parameters.AddWithValue("?", If(UniqueID, ""))
        cmdInsert.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Sets PercentDamage for one assessment and damage item in tblAssessment_Damage. DataValue and
    ''' AssessmentID are sent as text and DamageID as an integer, so DamageID must be numeric text,
    ''' and the parameters follow the order of the placeholders.
    ''' </summary>
    Public Shared Sub UpdateBulkDataEditsForDamagedItems(ByVal DataValue As String, ByVal AssessmentID As String, ByVal DamageID As String)
        Dim cmdInsert As OleDbCommand
        Dim cnnInsert As OleDbConnection
        cnnInsert = New OleDbConnection
        cnnInsert = BELMETEC.TheDataBaseConnection.getLocalDatabaseConnection

        Dim strsqlInsert As String
        strsqlInsert = "UPDATE tblAssessment_Damage SET PercentDamage = ?"
        strsqlInsert = strsqlInsert & " WHERE AssessmentID=? and DamageID=?;"

        cmdInsert = New OleDbCommand(strsqlInsert, cnnInsert)
        cmdInsert.CommandType = CommandType.Text
        cmdInsert.Parameters.AddWithValue("?", If(DataValue, ""))
        cmdInsert.Parameters.AddWithValue("?", If(AssessmentID, ""))
        cmdInsert.Parameters.AddWithValue("?", CInt(DamageID))
        cmdInsert.ExecuteNonQuery()

    End Sub


End Class
