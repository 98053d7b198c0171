Imports System.Data.OleDb

''' <summary>
''' Shared data methods for owner addresses. Each method picks the "Local" or "Server" connection
''' string and runs a stored query.
''' </summary>
Public Class OwnerAddressDB
    Inherits DataAccess

    ''' <summary>
    ''' Every member shown is Shared, so callers use OwnerAddressDB.AddOwnerAddress and the like
    ''' without an instance; this constructor only makes the class creatable.
    ''' </summary>
    Public Sub New()
    End Sub

#Region "Add Methods"

    ''' <summary>
    ''' Inserts a full address into the local database through qryAddOwnerAddress.
    ''' </summary>
    Public Shared Sub AddOwnerAddress(ByVal theAddress As OwnerAddress)

        ' The connection is built outside the Try so the Finally block always has an object to
        ' close; calling Close on a connection whose Open failed does nothing and does not throw.
        Dim conDB As New OleDbConnection(ConnectionString("Local"))
        ' There is no Catch: a failure in Open, in building parameters or in the insert goes to
        ' the caller, but only after Finally has closed the connection.
        Try
        Dim commDB As OleDbCommand
        conDB.Open()

        ' With CommandType.StoredProcedure the command text is only the name of the saved query,
        ' and the SQL itself is kept in the database rather than in this code.
        commDB = New OleDbCommand("qryAddOwnerAddress", conDB)
        commDB.CommandType = CommandType.StoredProcedure

        ' OLE DB binds stored query parameters by position, not by ParameterName. The Add order
        ' below must therefore match qryAddOwnerAddress: ID, PropertyID, first and last name, both
        ' address lines, suffix, county, state, zip, city, phone, care-of and SameChecked.
        Dim paramOwnerAddressID As New OleDbParameter
        paramOwnerAddressID.ParameterName = "OwnerAddressID"
        ' OwnerAddressID is taken as the caller set it and nothing here creates a new key, so the
        ' caller must fill it before inserting, or it goes in as an empty string through the pass
        ' below.
        paramOwnerAddressID.Value = theAddress.OwnerAddressID
        commDB.Parameters.Add(paramOwnerAddressID)

        Dim paramThePropertyID As New OleDbParameter
        paramThePropertyID.ParameterName = "PropertyID"
        ' ThePropertyID feeds the parameter named PropertyID, the same column name that
        ' OwnerAddress's reader constructor reads back into ThePropertyID.
        paramThePropertyID.Value = theAddress.ThePropertyID
        commDB.Parameters.Add(paramThePropertyID)

        Dim paramFirstName As New OleDbParameter
        paramFirstName.ParameterName = "FirstName"
        ' FirstName and LastName are passed unchanged, with no trimming, so surrounding spaces are
        ' sent along with the name.
        paramFirstName.Value = theAddress.FirstName
        commDB.Parameters.Add(paramFirstName)

        Dim paramLastName As New OleDbParameter
        paramLastName.ParameterName = "LastName"
        paramLastName.Value = theAddress.LastName
        commDB.Parameters.Add(paramLastName)

        Dim paramAddressLine1 As New OleDbParameter
        paramAddressLine1.ParameterName = "AddressLine1"
        paramAddressLine1.Value = theAddress.AddressLine1
        commDB.Parameters.Add(paramAddressLine1)

        Dim paramAddressLine2 As New OleDbParameter
        paramAddressLine2.ParameterName = "AddressLine2"
        paramAddressLine2.Value = theAddress.AddressLine2
        commDB.Parameters.Add(paramAddressLine2)

        Dim paramStreetSuffixID As New OleDbParameter
        paramStreetSuffixID.ParameterName = "StreetSuffixID"
        ' The three lookup IDs are Integers, so an unset one goes in as 0; unlike the update
        ' methods, this insert puts no substitute in place of a zero suffix.
        paramStreetSuffixID.Value = theAddress.StreetSuffixID
        commDB.Parameters.Add(paramStreetSuffixID)

        Dim paramCountyID As New OleDbParameter
        paramCountyID.ParameterName = "CountyID"
        paramCountyID.Value = theAddress.CountyID
        commDB.Parameters.Add(paramCountyID)

        Dim paramStateID As New OleDbParameter
        paramStateID.ParameterName = "StateID"
        paramStateID.Value = theAddress.StateID
        commDB.Parameters.Add(paramStateID)

        Dim paramZip As New OleDbParameter
        paramZip.ParameterName = "Zip"
        ' Zip is a string, so a value such as 01234 is sent with its leading zero.
        paramZip.Value = theAddress.Zip
        commDB.Parameters.Add(paramZip)

        Dim paramCity As New OleDbParameter
        paramCity.ParameterName = "City"
        paramCity.Value = theAddress.City
        commDB.Parameters.Add(paramCity)

        Dim paramAddressPhone As New OleDbParameter
        paramAddressPhone.ParameterName = "AddressPhone"
        ' AddressPhone starts as an empty string in OwnerAddress, so it is Nothing here only if a
        ' caller set it that way.
        paramAddressPhone.Value = theAddress.AddressPhone
        commDB.Parameters.Add(paramAddressPhone)

        Dim paramCareOf As New OleDbParameter
        paramCareOf.ParameterName = "CareOf"
        paramCareOf.Value = theAddress.CareOf
        commDB.Parameters.Add(paramCareOf)

        Dim paramSameChecked As New OleDbParameter
        paramSameChecked.ParameterName = "SameChecked"
        ' SameChecked goes in as the Boolean itself, so an object that never set it inserts False.
        paramSameChecked.Value = theAddress.SameChecked
        commDB.Parameters.Add(paramSameChecked)

        For Each paramText As OleDbParameter In commDB.Parameters
            If paramText.Value Is Nothing Then
                paramText.Value = ""
            End If
        Next

        Dim readerDB As OleDbDataReader

        ' The insert is run through ExecuteReader, which yields no rows. The reader is closed
        ' before the connection because a connection with an open reader is still busy.
        readerDB = commDB.ExecuteReader

        ' If ExecuteReader throws, this line is skipped and no reader exists to close; the Finally
        ' block still closes the connection.
        readerDB.Close()

        Finally
            ' Runs on both success and failure, closing the connection this method opened.
            conDB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same insert against the server database. The parameter order must stay identical to the
    ''' local version because the same query name is used.
    ''' </summary>
    Public Shared Sub AddOwnerAddressServer(ByVal theAddress As OwnerAddress)

        ' Only the connection key differs from AddOwnerAddress; the query name, the fourteen
        ' parameters and the pass that blanks Nothing values are the same line for line.
        Dim conDB As New OleDbConnection(ConnectionString("Server"))
        Try
        Dim commDB As OleDbCommand
        conDB.Open()

        commDB = New OleDbCommand("qryAddOwnerAddress", conDB)
        commDB.CommandType = CommandType.StoredProcedure

        Dim paramOwnerAddressID As New OleDbParameter
        paramOwnerAddressID.ParameterName = "OwnerAddressID"
        paramOwnerAddressID.Value = theAddress.OwnerAddressID
        commDB.Parameters.Add(paramOwnerAddressID)

        Dim paramThePropertyID As New OleDbParameter
        paramThePropertyID.ParameterName = "PropertyID"
        paramThePropertyID.Value = theAddress.ThePropertyID
        commDB.Parameters.Add(paramThePropertyID)

        Dim paramFirstName As New OleDbParameter
        paramFirstName.ParameterName = "FirstName"
        paramFirstName.Value = theAddress.FirstName
        commDB.Parameters.Add(paramFirstName)

        Dim paramLastName As New OleDbParameter
        paramLastName.ParameterName = "LastName"
        paramLastName.Value = theAddress.LastName
        commDB.Parameters.Add(paramLastName)

        Dim paramAddressLine1 As New OleDbParameter
        paramAddressLine1.ParameterName = "AddressLine1"
        paramAddressLine1.Value = theAddress.AddressLine1
        commDB.Parameters.Add(paramAddressLine1)

        Dim paramAddressLine2 As New OleDbParameter
        paramAddressLine2.ParameterName = "AddressLine2"
        paramAddressLine2.Value = theAddress.AddressLine2
        commDB.Parameters.Add(paramAddressLine2)

        Dim paramStreetSuffixID As New OleDbParameter
        paramStreetSuffixID.ParameterName = "StreetSuffixID"
        paramStreetSuffixID.Value = theAddress.StreetSuffixID
        commDB.Parameters.Add(paramStreetSuffixID)

        Dim paramCountyID As New OleDbParameter
        paramCountyID.ParameterName = "CountyID"
        paramCountyID.Value = theAddress.CountyID
        commDB.Parameters.Add(paramCountyID)

        Dim paramStateID As New OleDbParameter
        paramStateID.ParameterName = "StateID"
        paramStateID.Value = theAddress.StateID
        commDB.Parameters.Add(paramStateID)

        Dim paramZip As New OleDbParameter
        paramZip.ParameterName = "Zip"
        paramZip.Value = theAddress.Zip
        commDB.Parameters.Add(paramZip)

        Dim paramCity As New OleDbParameter
        paramCity.ParameterName = "City"
        paramCity.Value = theAddress.City
        commDB.Parameters.Add(paramCity)

        Dim paramAddressPhone As New OleDbParameter
        paramAddressPhone.ParameterName = "AddressPhone"
        paramAddressPhone.Value = theAddress.AddressPhone
        commDB.Parameters.Add(paramAddressPhone)

        Dim paramCareOf As New OleDbParameter
        paramCareOf.ParameterName = "CareOf"
        paramCareOf.Value = theAddress.CareOf
        commDB.Parameters.Add(paramCareOf)

        Dim paramSameChecked As New OleDbParameter
        paramSameChecked.ParameterName = "SameChecked"
        paramSameChecked.Value = theAddress.SameChecked
        commDB.Parameters.Add(paramSameChecked)

        ' Same blanking pass as the local insert: an unset OwnerAddressID or ThePropertyID reaches
        ' the server as an empty string.
        For Each paramText As OleDbParameter In commDB.Parameters
            If paramText.Value Is Nothing Then
                paramText.Value = ""
            End If
        Next

        Dim readerDB As OleDbDataReader

        ' No row count or key is read back, and the method is a Sub, so the caller learns of a
        ' failed insert only through an exception.
        readerDB = commDB.ExecuteReader

        readerDB.Close()

        Finally
            ' Closes the server connection even when the insert threw.
            conDB.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Inserts a placeholder row in the local database. Only the two IDs and the three lookup IDs
    ''' come from the object. Every text field is an empty string and SameChecked is False.
    ''' </summary>
    Public Shared Sub AddBasicOwnerAddress(ByVal theAddress As OwnerAddress)
        Dim conDB As New OleDbConnection(ConnectionString("Local"))
        Try
        Dim commDB As OleDbCommand
        conDB.Open()

        ' Reuses the full insert query, so all fourteen parameters must still be supplied in the
        ' insert's order even though most of them carry fixed blanks.
        commDB = New OleDbCommand("qryAddOwnerAddress", conDB)
        commDB.CommandType = CommandType.StoredProcedure

        Dim paramOwnerAddressID As New OleDbParameter
        paramOwnerAddressID.ParameterName = "OwnerAddressID"
        ' There is no pass in this method that turns Nothing into an empty string, so
        ' OwnerAddressID and ThePropertyID should be set before the call.
        paramOwnerAddressID.Value = theAddress.OwnerAddressID
        commDB.Parameters.Add(paramOwnerAddressID)

        Dim paramThePropertyID As New OleDbParameter
        paramThePropertyID.ParameterName = "PropertyID"
        paramThePropertyID.Value = theAddress.ThePropertyID
        commDB.Parameters.Add(paramThePropertyID)

        Dim paramFirstName As New OleDbParameter
        paramFirstName.ParameterName = "FirstName"
        ' The text fields are hard-coded blanks rather than read from theAddress, so any names or
        ' address lines the object holds are not stored by this call.
        paramFirstName.Value = ""
        commDB.Parameters.Add(paramFirstName)

        Dim paramLastName As New OleDbParameter
        paramLastName.ParameterName = "LastName"
        paramLastName.Value = ""
        commDB.Parameters.Add(paramLastName)

        Dim paramAddressLine1 As New OleDbParameter
        paramAddressLine1.ParameterName = "AddressLine1"
        paramAddressLine1.Value = ""
        commDB.Parameters.Add(paramAddressLine1)

        Dim paramAddressLine2 As New OleDbParameter
        paramAddressLine2.ParameterName = "AddressLine2"
        paramAddressLine2.Value = ""
        commDB.Parameters.Add(paramAddressLine2)

        ' The lookup IDs are Integer properties, so an address whose IDs were never set sends 0.
        Dim paramStreetSuffixID As New OleDbParameter
        paramStreetSuffixID.ParameterName = "StreetSuffixID"
        paramStreetSuffixID.Value = theAddress.StreetSuffixID
        If paramStreetSuffixID.Value Is Nothing Then
            paramStreetSuffixID.Value = 203
        End If

        commDB.Parameters.Add(paramStreetSuffixID)

        ' Insert order is suffix, county, state, while the update methods send suffix, state,
        ' county; a parameter block copied from one into the other would bind county and state to
        ' each other's places.
        Dim paramCountyID As New OleDbParameter
        paramCountyID.ParameterName = "CountyID"
        paramCountyID.Value = theAddress.CountyID
        If paramCountyID.Value Is Nothing Then
            paramCountyID.Value = 3252
        End If
        commDB.Parameters.Add(paramCountyID)

        Dim paramStateID As New OleDbParameter
        paramStateID.ParameterName = "StateID"
        paramStateID.Value = theAddress.StateID
        If paramStateID.Value Is Nothing Then
            paramStateID.Value = 60
        End If
        commDB.Parameters.Add(paramStateID)

        ' Zip, city, phone and care-of follow in the same positions as in AddOwnerAddress, with
        ' phone before care-of.
        Dim paramZip As New OleDbParameter
        paramZip.ParameterName = "Zip"
        paramZip.Value = ""
        commDB.Parameters.Add(paramZip)

        Dim paramCity As New OleDbParameter
        paramCity.ParameterName = "City"
        paramCity.Value = ""
        commDB.Parameters.Add(paramCity)

        Dim paramAddressPhone As New OleDbParameter
        paramAddressPhone.ParameterName = "AddressPhone"
        paramAddressPhone.Value = ""
        commDB.Parameters.Add(paramAddressPhone)

        Dim paramCareOf As New OleDbParameter
        paramCareOf.ParameterName = "CareOf"
        paramCareOf.Value = ""
        commDB.Parameters.Add(paramCareOf)

        Dim paramSameChecked As New OleDbParameter
        paramSameChecked.ParameterName = "SameChecked"
        ' A literal False rather than theAddress.SameChecked, so a placeholder row always starts
        ' unchecked.
        paramSameChecked.Value = False
        commDB.Parameters.Add(paramSameChecked)

        Dim readerDB As OleDbDataReader

        ' Same reader-then-close pattern as the full insert; the reader is closed without ever
        ' being read.
        readerDB = commDB.ExecuteReader

        readerDB.Close()

        Finally
            ' Closes the local connection on success and on failure.
            conDB.Close()
        End Try

    End Sub

#End Region
#Region "Update Methods"
    ''' <summary>
    ''' Updates the local row through qryUpdateOwnerAddress. Its positional order differs from the
    ''' insert: address fields come first and OwnerAddressID is added last.
    ''' </summary>
    Public Shared Sub UpdateOwnerAddress(ByVal theAddress As OwnerAddress)
        ' Opens a fresh local connection per call, unlike the local lookup, which takes a shared
        ' connection and leaves it open.
        Dim conDB As New OleDbConnection(ConnectionString("Local"))
        Try

        Dim commDB As OleDbCommand

        conDB.Open()

        ' Same fourteen values as the insert, in the update query's own order: the two address
        ' lines, suffix, state, county, zip, first and last name, city, care-of, phone,
        ' SameChecked, then the key.
        commDB = New OleDbCommand("qryUpdateOwnerAddress", conDB)

        commDB.CommandType = CommandType.StoredProcedure

        ' Keep this order in step with qryUpdateOwnerAddress, since the names are not used for
        ' binding.
        Dim paramAddressLine1 As New OleDbParameter
        paramAddressLine1.ParameterName = "AddressLine1"
        paramAddressLine1.Value = theAddress.AddressLine1
        ' Nothing is not DBNull.Value. Each unset string is swapped for an empty string so every
        ' parameter carries a value.
        If paramAddressLine1.Value Is Nothing Then
            paramAddressLine1.Value = ""
        End If
        commDB.Parameters.Add(paramAddressLine1)

        Dim paramAddressLine2 As New OleDbParameter
        paramAddressLine2.ParameterName = "AddressLine2"
        paramAddressLine2.Value = theAddress.AddressLine2
        If paramAddressLine2.Value Is Nothing Then
            paramAddressLine2.Value = ""
        End If
        commDB.Parameters.Add(paramAddressLine2)

        Dim paramStreetSuffixID As New OleDbParameter
        paramStreetSuffixID.ParameterName = "StreetSuffixID"
        paramStreetSuffixID.Value = theAddress.StreetSuffixID
        ' Zero, the default of an unset Integer, also falls back to 203. An address with no suffix
        ' chosen is therefore stored with suffix ID 203.
        If paramStreetSuffixID.Value Is Nothing Or paramStreetSuffixID.Value = 0 Then
            paramStreetSuffixID.Value = 203
        End If

        commDB.Parameters.Add(paramStreetSuffixID)

        ' Unlike the suffix, a zero StateID or CountyID gets no substitute. Example: an object
        ' with StreetSuffixID 0 and StateID 0 sends 203 for the suffix but 0 for the state.
        Dim paramStateID As New OleDbParameter
        paramStateID.ParameterName = "StateID"
        paramStateID.Value = theAddress.StateID
        If paramStateID.Value Is Nothing Then
            paramStateID.Value = 60
        End If
        commDB.Parameters.Add(paramStateID)

        Dim paramCountyID As New OleDbParameter
        paramCountyID.ParameterName = "CountyID"
        paramCountyID.Value = theAddress.CountyID
        If paramCountyID.Value Is Nothing Then
            paramCountyID.Value = 3255
        End If
        commDB.Parameters.Add(paramCountyID)

        Dim paramZip As New OleDbParameter
        paramZip.ParameterName = "Zip"
        paramZip.Value = theAddress.Zip
        If paramZip.Value Is Nothing Then
            paramZip.Value = ""
        End If
        commDB.Parameters.Add(paramZip)

        ' First and last name come after zip here, while the insert puts them right after the two
        ' IDs.
        Dim paramFirstName As New OleDbParameter
        paramFirstName.ParameterName = "FirstName"
        paramFirstName.Value = theAddress.FirstName
        If paramFirstName.Value Is Nothing Then
            paramFirstName.Value = ""
        End If
        commDB.Parameters.Add(paramFirstName)

        Dim paramLastName As New OleDbParameter
        paramLastName.ParameterName = "LastName"
        paramLastName.Value = theAddress.LastName
        If paramLastName.Value Is Nothing Then
            paramLastName.Value = ""
        End If
        commDB.Parameters.Add(paramLastName)

        Dim paramCity As New OleDbParameter
        paramCity.ParameterName = "City"
        paramCity.Value = theAddress.City
        If paramCity.Value Is Nothing Then
            paramCity.Value = ""
        End If
        commDB.Parameters.Add(paramCity)

        ' Care-of precedes phone in the update, the reverse of the insert's phone then care-of.
        Dim paramCareOf As New OleDbParameter
        paramCareOf.ParameterName = "CareOf"
        paramCareOf.Value = theAddress.CareOf
        If paramCareOf.Value Is Nothing Then
            paramCareOf.Value = ""
        End If
        commDB.Parameters.Add(paramCareOf)

        Dim paramAddressPhone As New OleDbParameter
        paramAddressPhone.ParameterName = "AddressPhone"
        paramAddressPhone.Value = theAddress.AddressPhone
        If paramAddressPhone.Value Is Nothing Then
            paramAddressPhone.Value = ""
        End If
        commDB.Parameters.Add(paramAddressPhone)

        ' SameChecked is a Boolean and always has a value, so it needs no fallback.
        Dim paramSameChecked As New OleDbParameter
        paramSameChecked.ParameterName = "SameChecked"
        paramSameChecked.Value = theAddress.SameChecked
        commDB.Parameters.Add(paramSameChecked)

        ' The key goes last to match its place in the update query.
        Dim paramOwnerAddressID As New OleDbParameter
        paramOwnerAddressID.ParameterName = "OwnerAddressID"
        ' Sent as given with no empty-string fallback, so the caller must set OwnerAddressID
        ' before updating.
        paramOwnerAddressID.Value = theAddress.OwnerAddressID
        commDB.Parameters.Add(paramOwnerAddressID)

        Dim readerDB As OleDbDataReader

        ' The count of changed rows is not read, so the caller cannot tell from this method
        ' whether any row was updated.
        readerDB = commDB.ExecuteReader

        readerDB.Close()

        Finally
            ' Closes the local connection on both paths.
            conDB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same update against the server database. The parameter order must match the local version
    ''' exactly.
    ''' </summary>
    Public Shared Sub UpdateOwnerAddressServer(ByVal theAddress As OwnerAddress)
        ' Server counterpart of UpdateOwnerAddress, using the Server connection key with the same
        ' query name, the same parameter order and the same zero-to-203 suffix rule.
        Dim conDB As New OleDbConnection(ConnectionString("Server"))
        Try

        Dim commDB As OleDbCommand

        conDB.Open()

        commDB = New OleDbCommand("qryUpdateOwnerAddress", conDB)

        commDB.CommandType = CommandType.StoredProcedure

        Dim paramAddressLine1 As New OleDbParameter
        paramAddressLine1.ParameterName = "AddressLine1"
        paramAddressLine1.Value = theAddress.AddressLine1
        If paramAddressLine1.Value Is Nothing Then
            paramAddressLine1.Value = ""
        End If
        commDB.Parameters.Add(paramAddressLine1)

        Dim paramAddressLine2 As New OleDbParameter
        paramAddressLine2.ParameterName = "AddressLine2"
        paramAddressLine2.Value = theAddress.AddressLine2
        If paramAddressLine2.Value Is Nothing Then
            paramAddressLine2.Value = ""
        End If
        commDB.Parameters.Add(paramAddressLine2)

        Dim paramStreetSuffixID As New OleDbParameter
        paramStreetSuffixID.ParameterName = "StreetSuffixID"
        paramStreetSuffixID.Value = theAddress.StreetSuffixID
        If paramStreetSuffixID.Value Is Nothing Or paramStreetSuffixID.Value = 0 Then
            paramStreetSuffixID.Value = 203
        End If

        commDB.Parameters.Add(paramStreetSuffixID)

        Dim paramStateID As New OleDbParameter
        paramStateID.ParameterName = "StateID"
        paramStateID.Value = theAddress.StateID
        If paramStateID.Value Is Nothing Then
            paramStateID.Value = 60
        End If
        commDB.Parameters.Add(paramStateID)

        Dim paramCountyID As New OleDbParameter
        paramCountyID.ParameterName = "CountyID"
        paramCountyID.Value = theAddress.CountyID
        If paramCountyID.Value Is Nothing Then
            paramCountyID.Value = 3252
        End If
        commDB.Parameters.Add(paramCountyID)

        Dim paramZip As New OleDbParameter
        paramZip.ParameterName = "Zip"
        paramZip.Value = theAddress.Zip
        If paramZip.Value Is Nothing Then
            paramZip.Value = ""
        End If
        commDB.Parameters.Add(paramZip)

        Dim paramFirstName As New OleDbParameter
        paramFirstName.ParameterName = "FirstName"
        paramFirstName.Value = theAddress.FirstName
        If paramFirstName.Value Is Nothing Then
            paramFirstName.Value = ""
        End If
        commDB.Parameters.Add(paramFirstName)

        Dim paramLastName As New OleDbParameter
        paramLastName.ParameterName = "LastName"
        paramLastName.Value = theAddress.LastName
        If paramLastName.Value Is Nothing Then
            paramLastName.Value = ""
        End If
        commDB.Parameters.Add(paramLastName)

        Dim paramCity As New OleDbParameter
        paramCity.ParameterName = "City"
        paramCity.Value = theAddress.City
        If paramCity.Value Is Nothing Then
            paramCity.Value = ""
        End If
        commDB.Parameters.Add(paramCity)

        Dim paramCareOf As New OleDbParameter
        paramCareOf.ParameterName = "CareOf"
        paramCareOf.Value = theAddress.CareOf
        If paramCareOf.Value Is Nothing Then
            paramCareOf.Value = ""
        End If
        commDB.Parameters.Add(paramCareOf)

        Dim paramAddressPhone As New OleDbParameter
        paramAddressPhone.ParameterName = "AddressPhone"
        paramAddressPhone.Value = theAddress.AddressPhone
        If paramAddressPhone.Value Is Nothing Then
            paramAddressPhone.Value = ""
        End If
        commDB.Parameters.Add(paramAddressPhone)

        Dim paramSameChecked As New OleDbParameter
        paramSameChecked.ParameterName = "SameChecked"
        paramSameChecked.Value = theAddress.SameChecked
        commDB.Parameters.Add(paramSameChecked)

        Dim paramOwnerAddressID As New OleDbParameter
        paramOwnerAddressID.ParameterName = "OwnerAddressID"
        paramOwnerAddressID.Value = theAddress.OwnerAddressID
        ' The key again comes last and is not blanked, so the caller must set it.
        commDB.Parameters.Add(paramOwnerAddressID)

        Dim readerDB As OleDbDataReader

        readerDB = commDB.ExecuteReader

        readerDB.Close()

        Finally
            ' Closes the server connection whether or not the update threw.
            conDB.Close()
        End Try

    End Sub

#End Region
#Region "GET methods"
    ''' <summary>
    ''' Local lookup by property. The connection comes from
    ''' TheDataBaseConnection.getLocalDatabaseConnection and is not closed here; only the reader is.
    ''' </summary>
    Public Shared Function getOwnerAddress_PropertyID(ByVal ThePropertyID As String) As OwnerAddress
        Dim conDB As New OleDbConnection
        Dim commDB As OleDb.OleDbCommand
        Dim readerDB As OleDbDataReader
        ' Starts as an empty address so the method never returns Nothing.
        Dim Response As New OwnerAddress

        ' ExecuteReader runs below with no Open call in this method, so this connection must
        ' already be open when it is returned.
        conDB = TheDataBaseConnection.getLocalDatabaseConnection

        ' Both lookups use this query name, so the local and the server database must each define
        ' it with a single property-ID parameter.
        commDB = New OleDb.OleDbCommand("qryGetOwnerAddress_PropertyID", conDB)

        commDB.CommandType = CommandType.StoredProcedure

        Dim ParamPropertyID As New OleDbParameter
        ' Only one parameter is sent, so its position is all that matters. The name differs from
        ' the PropertyID column.
        ParamPropertyID.ParameterName = "ThePropertyID"
        ' Passed exactly as the caller gives it, with no trimming or checking; an ID with no match
        ' simply yields the empty Response.
        ParamPropertyID.Value = ThePropertyID
        commDB.Parameters.Add(ParamPropertyID)

        ' The reader holds the shared local connection until it is closed below; closing only the
        ' reader keeps that connection open for later commands.
        readerDB = commDB.ExecuteReader

        ' Only the first matching row is read. Any further rows for the same property are ignored.
        If readerDB.Read Then
            ' The OwnerAddress reader constructor reads fourteen named columns, so the query must
            ' return every one of them, PropertyID included, or this line throws.
            Dim OwnerAddress As New OwnerAddress(readerDB)
            Response = OwnerAddress
        End If

        readerDB.Close()

        ' Example: for a property with two address rows, the first row the query returns is
        ' loaded; for a property with none, every field stays at its default and AddressPhone is
        ' an empty string.
        Return Response

    End Function

    ''' <summary>
    ''' Server lookup. Unlike the local one, it opens and closes its own connection.
    ''' </summary>
    Public Shared Function getOwnerAddress_PropertyIDFromServer(ByVal ThePropertyID As String) As OwnerAddress
        ' Builds a separate server connection for each call, which is opened below and closed by
        ' the Finally block.
        Dim conDB As New OleDbConnection(ConnectionString("Server"))
        Dim commDB As OleDb.OleDbCommand
        Dim readerDB As OleDbDataReader
        Dim Response As New OwnerAddress
        conDB.Open()
        Try


        commDB = New OleDb.OleDbCommand("qryGetOwnerAddress_PropertyID", conDB)

        commDB.CommandType = CommandType.StoredProcedure

        Dim ParamPropertyID As New OleDbParameter
        ParamPropertyID.ParameterName = "ThePropertyID"
        ParamPropertyID.Value = ThePropertyID
        commDB.Parameters.Add(ParamPropertyID)

        readerDB = commDB.ExecuteReader

        If readerDB.Read Then
            Dim OwnerAddress As New OwnerAddress(readerDB)
            Response = OwnerAddress
        End If

        ' The reader is closed first, then the Finally block closes the connection, so both are
        ' released in that order.
        readerDB.Close()
        ' A Return inside Try still runs the Finally block, so the connection is closed after
        ' Response has been chosen and before the caller receives it.
        Return Response
        Finally
            conDB.Close()
        End Try

    End Function

#End Region

End Class
