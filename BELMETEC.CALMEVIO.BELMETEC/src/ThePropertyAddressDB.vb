' Writes and reads property address rows through OleDb saved queries, using either the connection
' string keyed "Local" or the one keyed "Server". Each write method opens its own connection and
' builds a stored-procedure command with one OleDbParameter per column in a fixed order. It runs
' the command through ExecuteReader, closes the reader, and closes the connection in a Finally
' block. The read methods run a lookup query and turn the first returned row into a
' ThePropertyAddress through its reader constructor, or hand back a blank ThePropertyAddress when
' nothing matches. Local and server twins share the same query names and parameter layout, so a
' change to one usually has to be repeated in the other.
Imports System.Data.OleDb

Public Class ThePropertyAddressDB
    Inherits DataAccess

    ''' <summary>
    ''' Inserts the full address held in theAddress into the local database through
    ''' qryAddPropertyAddress. ThePropertyAddressID and ThePropertyID are sent as plain values and
    ''' not generated here, so the caller must have set both already.
    ''' </summary>
    Public Shared Sub AddPropertyAddress(ByVal theAddress As ThePropertyAddress)
        ' Each call builds its own connection from the "Local" connection string, so no connection
        ' is shared between methods.
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        ' Open sits before the Try, so a failed Open throws with nothing yet to close. Everything
        ' after it is inside the Try, so the Finally closes the connection even when building or
        ' running the command throws.
        Try
        ' The command text is the name of a saved query run as a stored procedure. OleDb binds
        ' parameters by position, not by ParameterName, so the order of the Add calls below must
        ' match the query's parameter list.
        Dim cmd As New OleDbCommand("qryAddPropertyAddress", connection)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmPropertyAddressID As New OleDbParameter
        prmPropertyAddressID.ParameterName = "PropertyAddressID"
        prmPropertyAddressID.Value = theAddress.ThePropertyAddressID
        cmd.Parameters.Add(prmPropertyAddressID)

        Dim prmPropertyID As New OleDbParameter
        prmPropertyID.ParameterName = "PropertyID"
        prmPropertyID.Value = theAddress.ThePropertyID
        cmd.Parameters.Add(prmPropertyID)

        Dim prmFirstName As New OleDbParameter
        prmFirstName.ParameterName = "FirstName"
        ' Trim removes surrounding spaces from the names and both address lines. FirstName,
        ' LastName, AddressLine1 and AddressLine2 must therefore not be Nothing here, or Trim
        ' throws a NullReferenceException before anything is written. Zip, City and the phone
        ' numbers are sent untrimmed.
        prmFirstName.Value = theAddress.FirstName.Trim
        cmd.Parameters.Add(prmFirstName)

        Dim prmLastName As New OleDbParameter
        prmLastName.ParameterName = "LastName"
        prmLastName.Value = theAddress.LastName.Trim
        cmd.Parameters.Add(prmLastName)

        Dim prmAddressLine1 As New OleDbParameter
        prmAddressLine1.ParameterName = "AddressLine1"
        prmAddressLine1.Value = theAddress.AddressLine1.Trim
        cmd.Parameters.Add(prmAddressLine1)

        Dim prmAddressLine2 As New OleDbParameter
        prmAddressLine2.ParameterName = "AddressLine2"
        prmAddressLine2.Value = theAddress.AddressLine2.Trim
        cmd.Parameters.Add(prmAddressLine2)

        Dim prmStreetSuffixID As New OleDbParameter
        prmStreetSuffixID.ParameterName = "StreetSuffixID"
        ' The lookup IDs are passed exactly as they stand; unlike the update methods, no fixed
        ' fallback ID is substituted here.
        prmStreetSuffixID.Value = theAddress.StreetSuffixID
        cmd.Parameters.Add(prmStreetSuffixID)

        Dim prmCountyID As New OleDbParameter
        prmCountyID.ParameterName = "CountyID"
        prmCountyID.Value = theAddress.CountyID
        cmd.Parameters.Add(prmCountyID)

        Dim prmStateID As New OleDbParameter
        prmStateID.ParameterName = "StateID"
        prmStateID.Value = theAddress.StateID
        cmd.Parameters.Add(prmStateID)

        Dim prmZip As New OleDbParameter
        prmZip.ParameterName = "Zip"
        prmZip.Value = theAddress.Zip
        cmd.Parameters.Add(prmZip)

        Dim prmCity As New OleDbParameter
        prmCity.ParameterName = "City"
        prmCity.Value = theAddress.City
        cmd.Parameters.Add(prmCity)

        Dim prmAddressPhone As New OleDbParameter
        prmAddressPhone.ParameterName = "AddressPhone"
        prmAddressPhone.Value = theAddress.AddressPhone
        cmd.Parameters.Add(prmAddressPhone)

        Dim prmCellPhone As New OleDbParameter
        prmCellPhone.ParameterName = "CellPhone"
        prmCellPhone.Value = theAddress.CellPhone
        cmd.Parameters.Add(prmCellPhone)

        Dim prmSameChecked As New OleDbParameter
        prmSameChecked.ParameterName = "SameChecked"
        ' SameChecked is always stored as False by this method, whatever theAddress holds.
        prmSameChecked.Value = False
        cmd.Parameters.Add(prmSameChecked)

        ' ExecuteReader runs the insert. No rows are read, so the reader is closed straight away,
        ' before the Finally closes the connection.
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        reader.Close()
        Finally
            connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The same insert as AddPropertyAddress, parameter for parameter, but run against the "Server"
    ''' connection string. The two must be kept in step whenever the query's parameters change.
    ''' </summary>
    Public Shared Sub AddPropertyAddressServer(ByVal theAddress As ThePropertyAddress)
        Dim connection As New OleDbConnection(ConnectionString("Server"))
        connection.Open()
        Try
        Dim cmd As New OleDbCommand("qryAddPropertyAddress", connection)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmPropertyAddressID As New OleDbParameter
        prmPropertyAddressID.ParameterName = "PropertyAddressID"
        prmPropertyAddressID.Value = theAddress.ThePropertyAddressID
        cmd.Parameters.Add(prmPropertyAddressID)

        Dim prmPropertyID As New OleDbParameter
        prmPropertyID.ParameterName = "PropertyID"
        prmPropertyID.Value = theAddress.ThePropertyID
        cmd.Parameters.Add(prmPropertyID)

        Dim prmFirstName As New OleDbParameter
        prmFirstName.ParameterName = "FirstName"
        prmFirstName.Value = theAddress.FirstName.Trim
        cmd.Parameters.Add(prmFirstName)

        Dim prmLastName As New OleDbParameter
        prmLastName.ParameterName = "LastName"
        prmLastName.Value = theAddress.LastName.Trim
        cmd.Parameters.Add(prmLastName)

        Dim prmAddressLine1 As New OleDbParameter
        prmAddressLine1.ParameterName = "AddressLine1"
        prmAddressLine1.Value = theAddress.AddressLine1.Trim
        cmd.Parameters.Add(prmAddressLine1)

        Dim prmAddressLine2 As New OleDbParameter
        prmAddressLine2.ParameterName = "AddressLine2"
        prmAddressLine2.Value = theAddress.AddressLine2.Trim
        cmd.Parameters.Add(prmAddressLine2)

        Dim prmStreetSuffixID As New OleDbParameter
        prmStreetSuffixID.ParameterName = "StreetSuffixID"
        prmStreetSuffixID.Value = theAddress.StreetSuffixID
        cmd.Parameters.Add(prmStreetSuffixID)

        Dim prmCountyID As New OleDbParameter
        prmCountyID.ParameterName = "CountyID"
        prmCountyID.Value = theAddress.CountyID
        cmd.Parameters.Add(prmCountyID)

        Dim prmStateID As New OleDbParameter
        prmStateID.ParameterName = "StateID"
        prmStateID.Value = theAddress.StateID
        cmd.Parameters.Add(prmStateID)

        Dim prmZip As New OleDbParameter
        prmZip.ParameterName = "Zip"
        prmZip.Value = theAddress.Zip
        cmd.Parameters.Add(prmZip)

        Dim prmCity As New OleDbParameter
        prmCity.ParameterName = "City"
        prmCity.Value = theAddress.City
        cmd.Parameters.Add(prmCity)

        Dim prmAddressPhone As New OleDbParameter
        prmAddressPhone.ParameterName = "AddressPhone"
        prmAddressPhone.Value = theAddress.AddressPhone
        cmd.Parameters.Add(prmAddressPhone)

        Dim prmCellPhone As New OleDbParameter
        prmCellPhone.ParameterName = "CellPhone"
        prmCellPhone.Value = theAddress.CellPhone
        cmd.Parameters.Add(prmCellPhone)

        Dim prmSameChecked As New OleDbParameter
        prmSameChecked.ParameterName = "SameChecked"
        prmSameChecked.Value = False
        cmd.Parameters.Add(prmSameChecked)

        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        reader.Close()
        Finally
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a placeholder address row locally. Only the two IDs and StreetSuffixID, CountyID and
    ''' StateID come from theAddress. The names, address lines, Zip, City and phones are all sent as
    ''' empty strings, and SameChecked as False. Because the text fields of theAddress are never
    ''' read, they may be Nothing here without causing an error.
    ''' </summary>
    Public Shared Sub AddBasicPropertyAddress(ByVal theAddress As ThePropertyAddress)
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        Try
        Dim cmd As New OleDbCommand("qryAddPropertyAddress", connection)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmPropertyAddressID As New OleDbParameter
        prmPropertyAddressID.ParameterName = "PropertyAddressID"
        prmPropertyAddressID.Value = theAddress.ThePropertyAddressID
        cmd.Parameters.Add(prmPropertyAddressID)

        Dim prmPropertyID As New OleDbParameter
        prmPropertyID.ParameterName = "PropertyID"
        prmPropertyID.Value = theAddress.ThePropertyID
        cmd.Parameters.Add(prmPropertyID)

        Dim prmFirstName As New OleDbParameter
        prmFirstName.ParameterName = "FirstName"
        ' The empty strings take the positions of the trimmed values in AddPropertyAddress, so the
        ' same saved query accepts either call.
        prmFirstName.Value = ""
        cmd.Parameters.Add(prmFirstName)

        Dim prmLastName As New OleDbParameter
        prmLastName.ParameterName = "LastName"
        prmLastName.Value = ""
        cmd.Parameters.Add(prmLastName)

        Dim prmAddressLine1 As New OleDbParameter
        prmAddressLine1.ParameterName = "AddressLine1"
        prmAddressLine1.Value = ""
        cmd.Parameters.Add(prmAddressLine1)

        Dim prmAddressLine2 As New OleDbParameter
        prmAddressLine2.ParameterName = "AddressLine2"
        prmAddressLine2.Value = ""
        cmd.Parameters.Add(prmAddressLine2)

        ' These three lookup IDs are the only location values copied from theAddress, placed in
        ' the same positions as in the full insert.
        Dim prmStreetSuffixID As New OleDbParameter
        prmStreetSuffixID.ParameterName = "StreetSuffixID"
        prmStreetSuffixID.Value = theAddress.StreetSuffixID
        cmd.Parameters.Add(prmStreetSuffixID)

        Dim prmCountyID As New OleDbParameter
        prmCountyID.ParameterName = "CountyID"
        prmCountyID.Value = theAddress.CountyID
        cmd.Parameters.Add(prmCountyID)

        Dim prmStateID As New OleDbParameter
        prmStateID.ParameterName = "StateID"
        prmStateID.Value = theAddress.StateID
        cmd.Parameters.Add(prmStateID)

        Dim prmZip As New OleDbParameter
        prmZip.ParameterName = "Zip"
        prmZip.Value = ""
        cmd.Parameters.Add(prmZip)

        Dim prmCity As New OleDbParameter
        prmCity.ParameterName = "City"
        prmCity.Value = ""
        cmd.Parameters.Add(prmCity)

        Dim prmAddressPhone As New OleDbParameter
        prmAddressPhone.ParameterName = "AddressPhone"
        prmAddressPhone.Value = ""
        cmd.Parameters.Add(prmAddressPhone)

        Dim prmCellPhone As New OleDbParameter
        prmCellPhone.ParameterName = "CellPhone"
        prmCellPhone.Value = ""
        cmd.Parameters.Add(prmCellPhone)

        Dim prmSameChecked As New OleDbParameter
        prmSameChecked.ParameterName = "SameChecked"
        prmSameChecked.Value = False
        cmd.Parameters.Add(prmSameChecked)

        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        reader.Close()
        Finally
        connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites an existing local address row through qryUpdatePropertyAddress, keyed by
    ''' ThePropertyAddressID, which is added last. Unlike the insert methods it trims nothing, and
    ''' it sends neither ThePropertyID nor SameChecked.
    ''' </summary>
    Public Shared Sub UpdatePropertyAddress(ByVal theAddress As ThePropertyAddress)
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        Try
        Dim cmd As New OleDbCommand("qryUpdatePropertyAddress", connection)
        cmd.CommandType = CommandType.StoredProcedure

        ' The parameter order differs from the insert: the address lines come first, StateID comes
        ' before CountyID, and the row ID comes last. Any new parameter must follow
        ' qryUpdatePropertyAddress's own order, not the insert's.
        Dim prmAddressLine1 As New OleDbParameter
        prmAddressLine1.ParameterName = "AddressLine1"
        prmAddressLine1.Value = theAddress.AddressLine1
        ' A Nothing text value is sent as an empty string rather than left unset; the same guard
        ' repeats for every text field below.
        If prmAddressLine1.Value Is Nothing Then
            prmAddressLine1.Value = ""
        End If
        cmd.Parameters.Add(prmAddressLine1)

        Dim prmAddressLine2 As New OleDbParameter
        prmAddressLine2.ParameterName = "AddressLine2"
        prmAddressLine2.Value = theAddress.AddressLine2
        If prmAddressLine2.Value Is Nothing Then
            prmAddressLine2.Value = ""
        End If
        cmd.Parameters.Add(prmAddressLine2)

        Dim prmStreetSuffixID As New OleDbParameter
        prmStreetSuffixID.ParameterName = "StreetSuffixID"
        prmStreetSuffixID.Value = theAddress.StreetSuffixID
        ' When the property yields Nothing, the fixed ID 203 is sent instead. StateID and CountyID
        ' below fall back to 60 and 3252 in the same way, so an update always sends some value for
        ' each of the three.
        If prmStreetSuffixID.Value Is Nothing Then
            prmStreetSuffixID.Value = 203
        End If
        cmd.Parameters.Add(prmStreetSuffixID)

        Dim prmStateID As New OleDbParameter
        prmStateID.ParameterName = "StateID"
        prmStateID.Value = theAddress.StateID
        If prmStateID.Value Is Nothing Then
            prmStateID.Value = 60
        End If
        cmd.Parameters.Add(prmStateID)

        Dim prmCountyID As New OleDbParameter
        prmCountyID.ParameterName = "CountyID"
        prmCountyID.Value = theAddress.CountyID
        If prmCountyID.Value Is Nothing Then
            prmCountyID.Value = 3252
        End If
        cmd.Parameters.Add(prmCountyID)

        Dim prmZip As New OleDbParameter
        prmZip.ParameterName = "Zip"
        prmZip.Value = theAddress.Zip
        If prmZip.Value Is Nothing Then
            prmZip.Value = ""
        End If
        cmd.Parameters.Add(prmZip)

        Dim prmFirstName As New OleDbParameter
        prmFirstName.ParameterName = "FirstName"
        prmFirstName.Value = theAddress.FirstName
        If prmFirstName.Value Is Nothing Then
            prmFirstName.Value = ""
        End If
        cmd.Parameters.Add(prmFirstName)

        Dim prmLastName As New OleDbParameter
        prmLastName.ParameterName = "LastName"
        prmLastName.Value = theAddress.LastName
        If prmLastName.Value Is Nothing Then
            prmLastName.Value = ""
        End If
        cmd.Parameters.Add(prmLastName)

        Dim prmCity As New OleDbParameter
        prmCity.ParameterName = "City"
        prmCity.Value = theAddress.City
        If prmCity.Value Is Nothing Then
            prmCity.Value = ""
        End If
        cmd.Parameters.Add(prmCity)

        Dim prmAddressPhone As New OleDbParameter
        prmAddressPhone.ParameterName = "AddressPhone"
        prmAddressPhone.Value = theAddress.AddressPhone
        If prmAddressPhone.Value Is Nothing Then
            prmAddressPhone.Value = ""
        End If
        cmd.Parameters.Add(prmAddressPhone)

        Dim prmCellPhone As New OleDbParameter
        prmCellPhone.ParameterName = "CellPhone"
        prmCellPhone.Value = theAddress.CellPhone
        If prmCellPhone.Value Is Nothing Then
            prmCellPhone.Value = ""
        End If
        cmd.Parameters.Add(prmCellPhone)

        ' The row key gets no fallback and is passed as given. Being added last, it fills the
        ' query's final parameter, which selects the row to change.
        Dim prmPropertyAddressID As New OleDbParameter
        prmPropertyAddressID.ParameterName = "PropertyAddressID"
        prmPropertyAddressID.Value = theAddress.ThePropertyAddressID
        cmd.Parameters.Add(prmPropertyAddressID)

        ' Runs the update; the reader carries no rows and is closed at once.
        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        reader.Close()
        Finally
            connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the local address belonging to a property by ThePropertyID, returning a blank
    ''' ThePropertyAddress when none is found. The connection comes from
    ''' TheDataBaseConnection.getLocalDatabaseConnection rather than from ConnectionString.
    ''' ExecuteReader needs an open connection, so this relies on that helper returning one already
    ''' open.
    ''' </summary>
    Public Shared Function getPropertyAddress_PropertyID(ByVal ThePropertyID As String) As ThePropertyAddress
        Dim connection As New OleDbConnection
        connection = TheDataBaseConnection.getLocalDatabaseConnection
        Dim cmd As New OleDbCommand("qryGetPropertyAddress_PropertyID", connection)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmPropertyID As New OleDbParameter
        prmPropertyID.ParameterName = "ThePropertyID"
        prmPropertyID.Value = ThePropertyID
        cmd.Parameters.Add(prmPropertyID)

        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        ' Starts as a blank ThePropertyAddress, so when no row matches, the caller gets a default
        ' object rather than Nothing and must inspect its fields to tell the two cases apart.
        Dim thePropertyAddress As New ThePropertyAddress
        Try
        ' Only the first row is used; any further rows for the same property are ignored.
        If reader.Read Then
            Dim theAddress As New ThePropertyAddress(reader)
            thePropertyAddress = theAddress
        End If

        Finally
        ' The Finally closes the reader even if the ThePropertyAddress(reader) constructor throws
        ' part way through reading the row.
        reader.Close()
        End Try
        Return thePropertyAddress
    End Function
    ''' <summary>
    ''' Fetches one address by its ThePropertyAddressID from the local database through
    ''' qryGetBldgAddress. Like the other readers, it returns a blank ThePropertyAddress rather than
    ''' Nothing when no row matches.
    ''' </summary>
    Public Shared Function getAddress(ByVal ThePropertyAddressID As Integer) As ThePropertyAddress
        Dim connection As New OleDbConnection(ConnectionString("Local"))
        connection.Open()
        Try
        Dim cmd As New OleDbCommand("qryGetBldgAddress", connection)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmID As New OleDbParameter
        prmID.ParameterName = "ThePropertyAddressID"
        prmID.Value = ThePropertyAddressID
        cmd.Parameters.Add(prmID)

        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        Dim theAddress As New ThePropertyAddress
        ' As elsewhere, a second matching row would be ignored; only the first read row becomes
        ' the result.
        If reader.Read Then
            Dim BLDGAddress As New ThePropertyAddress(reader)
            theAddress = BLDGAddress
        End If

        reader.Close()
        ' The reader is closed and the result chosen before Return. The Finally then closes the
        ' connection after the return value is already set, so the caller still gets the built
        ' object.
        Return theAddress
        Finally
            connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Server twin of getPropertyAddress_PropertyID with the same query and parameter. Unlike the
    ''' local version, it opens its own connection from the "Server" connection string and closes it
    ''' in the Finally.
    ''' </summary>
    Public Shared Function getPropertyAddress_PropertyIDFromServer(ByVal ThePropertyID As String) As ThePropertyAddress
        Dim connection As New OleDbConnection(ConnectionString("Server"))
        connection.Open()
        Try
        Dim cmd As New OleDbCommand("qryGetPropertyAddress_PropertyID", connection)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmPropertyID As New OleDbParameter
        prmPropertyID.ParameterName = "ThePropertyID"
        prmPropertyID.Value = ThePropertyID
        cmd.Parameters.Add(prmPropertyID)

        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        Dim thePropertyAddress As New ThePropertyAddress
        If reader.Read Then
            Dim theAddress As New ThePropertyAddress(reader)
            thePropertyAddress = theAddress
        End If

        reader.Close()
        ' Returns either the first matching row or the blank object created above, never Nothing.
        Return thePropertyAddress
        Finally
        connection.Close()
        End Try
    End Function
    ''' <summary>
    ''' Server twin of UpdatePropertyAddress, with the same parameter order and the same fallbacks,
    ''' including the fixed IDs 203, 60 and 3252. Only the connection string differs, so edits to
    ''' either method should be mirrored in the other.
    ''' </summary>
    Public Shared Sub UpdatePropertyAddressServer(ByVal theAddress As ThePropertyAddress)
        Dim connection As New OleDbConnection(ConnectionString("Server"))
        connection.Open()
        Try
        Dim cmd As New OleDbCommand("qryUpdatePropertyAddress", connection)
        cmd.CommandType = CommandType.StoredProcedure

        Dim prmAddressLine1 As New OleDbParameter
        prmAddressLine1.ParameterName = "AddressLine1"
        prmAddressLine1.Value = theAddress.AddressLine1
        If prmAddressLine1.Value Is Nothing Then
            prmAddressLine1.Value = ""
        End If
        cmd.Parameters.Add(prmAddressLine1)

        Dim prmAddressLine2 As New OleDbParameter
        prmAddressLine2.ParameterName = "AddressLine2"
        prmAddressLine2.Value = theAddress.AddressLine2
        If prmAddressLine2.Value Is Nothing Then
            prmAddressLine2.Value = ""
        End If
        cmd.Parameters.Add(prmAddressLine2)

        ' The fallback IDs here must stay identical to the local update's values, or the same
        ' missing field would be stored differently on each side.
        Dim prmStreetSuffixID As New OleDbParameter
        prmStreetSuffixID.ParameterName = "StreetSuffixID"
        prmStreetSuffixID.Value = theAddress.StreetSuffixID
        If prmStreetSuffixID.Value Is Nothing Then
            prmStreetSuffixID.Value = 203
        End If
        cmd.Parameters.Add(prmStreetSuffixID)

        Dim prmStateID As New OleDbParameter
        prmStateID.ParameterName = "StateID"
        prmStateID.Value = theAddress.StateID
        If prmStateID.Value Is Nothing Then
            prmStateID.Value = 60
        End If
        cmd.Parameters.Add(prmStateID)

        Dim prmCountyID As New OleDbParameter
        prmCountyID.ParameterName = "CountyID"
        prmCountyID.Value = theAddress.CountyID
        If prmCountyID.Value Is Nothing Then
            prmCountyID.Value = 3252
        End If
        cmd.Parameters.Add(prmCountyID)

        Dim prmZip As New OleDbParameter
        prmZip.ParameterName = "Zip"
        prmZip.Value = theAddress.Zip
        If prmZip.Value Is Nothing Then
            prmZip.Value = ""
        End If
        cmd.Parameters.Add(prmZip)

        Dim prmFirstName As New OleDbParameter
        prmFirstName.ParameterName = "FirstName"
        prmFirstName.Value = theAddress.FirstName
        If prmFirstName.Value Is Nothing Then
            prmFirstName.Value = ""
        End If
        cmd.Parameters.Add(prmFirstName)

        Dim prmLastName As New OleDbParameter
        prmLastName.ParameterName = "LastName"
        prmLastName.Value = theAddress.LastName
        If prmLastName.Value Is Nothing Then
            prmLastName.Value = ""
        End If
        cmd.Parameters.Add(prmLastName)

        Dim prmCity As New OleDbParameter
        prmCity.ParameterName = "City"
        prmCity.Value = theAddress.City
        If prmCity.Value Is Nothing Then
            prmCity.Value = ""
        End If
        cmd.Parameters.Add(prmCity)

        Dim prmAddressPhone As New OleDbParameter
        prmAddressPhone.ParameterName = "AddressPhone"
        prmAddressPhone.Value = theAddress.AddressPhone
        If prmAddressPhone.Value Is Nothing Then
            prmAddressPhone.Value = ""
        End If
        cmd.Parameters.Add(prmAddressPhone)

        Dim prmCellPhone As New OleDbParameter
        prmCellPhone.ParameterName = "CellPhone"
        prmCellPhone.Value = theAddress.CellPhone
        If prmCellPhone.Value Is Nothing Then
            prmCellPhone.Value = ""
        End If
        cmd.Parameters.Add(prmCellPhone)

        ' As in the local update, the key goes last with no Nothing guard, so by position it
        ' selects the row being changed.
        Dim prmPropertyAddressID As New OleDbParameter
        prmPropertyAddressID.ParameterName = "PropertyAddressID"
        prmPropertyAddressID.Value = theAddress.ThePropertyAddressID
        cmd.Parameters.Add(prmPropertyAddressID)

        Dim reader As OleDbDataReader = cmd.ExecuteReader()
        reader.Close()
        Finally
            ' Runs whether the update succeeds or throws, so a failed query never leaves this
            ' method's connection open.
            connection.Close()
        End Try
    End Sub
End Class
