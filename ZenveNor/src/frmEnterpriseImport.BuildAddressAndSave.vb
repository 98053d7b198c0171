' Turns the rows of an imported table into saved property records, and reports the result when the
' background import finishes. Address text is split into a pipe-delimited house number, street
' name and street-suffix ID, following the parse choices held in theMappings. Suffix text is
' resolved first by full name and then by abbreviation. doSave walks the table one row at a time:
' it fills a new property with defaults and then with any non-null column values, ties every child
' record to the property's new GUID, saves it and attaches custom field values. A row that throws
' is counted, listed, deleted and logged, and the loop moves on to the next row; form-level state
' such as theMappings, FailedSavesCount, recordCount and the cached custom fields is shared across
' calls.
Imports BELMETEC
Imports System.ComponentModel

Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

#Region "Background Worker Events"
    ''' <summary>
    ''' A failed background import shows its error message instead of the summary.
    ''' </summary>
    Private Sub bcgWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        ' Closes the popup first so it is not left open behind the modal dialog shown below.
        thePopup.close()
        Dim theResults As String
        If e.Error IsNot Nothing Then
            theResults = e.Error.Message
        Else
            ' The Result property of RunWorkerCompletedEventArgs rethrows when Error is set, so it
            ' is read only in this branch; the Object is converted implicitly to the String shown
            ' to the user.
            theResults = e.Result
        End If

        ' theMessage is a form-level field, and ShowDialog blocks until the user closes the
        ' message.
        theMessage = New frmMessage()
        theMessage.BannerText = "Enterprise Import"
        theMessage.theMessage = theResults
        theMessage.OverridePosition = True
        theMessage.ShowDialog()

    End Sub
#End Region
#Region "File Data Functions"
   
    ''' <summary>
    ''' Finds a length and width whose product is totalSF by counting down from Round(Sqrt(totalSF))
    ''' + 1 and taking the first exact divisor. For 1200, the search starts at 36 and stops at 30,
    ''' giving Length 30 and Width 40. For 12, it starts at 4, which divides evenly, giving Length 4
    ''' and Width 3.
    ''' </summary>
    Private Function doFactoring(ByVal totalSF As Double) As Hashtable
        Dim theFactors As New Hashtable
        Dim factorCount As Double = 1
        Dim length As Double
        Dim width As Double
        Dim remain As Double
        Dim workingSF As Double = totalSF
        length = Math.Round(Math.Sqrt(totalSF)) + 1
        For length = length To 1 Step -1
            ' Mod works on Doubles here, so a non-integer total such as 10.5 still leaves 0.5 at
            ' length 1 and the Hashtable comes back empty. A total of 0 gives Length 1 and Width
            ' 0.
            remain = totalSF Mod length
            If remain = 0 Then
                theFactors.Add("Length", length)
                theFactors.Add("Width", totalSF / length)
                Exit For
            End If
        Next length
        Return theFactors
    End Function
    ''' <summary>
    ''' Produces "houseNumber|streetName|suffixID" for the row, reading actual column names through
    ''' theMappings. The case is chosen by GetParsingMethod.
    ''' </summary>
    Private Function BuildAddress(ByVal theRow As DataRow) As String
        Dim theAddress As String = ""
        Dim theParsingMethod As Integer
        theParsingMethod = GetParsingMethod()
        Select Case theParsingMethod
            Case 1
                ' Method 1 passes both address columns through unsplit, and only the suffix is
                ' looked up.
                theAddress = theRow.Item(theMappings("AddressLine1")) & "|" & theRow.Item(theMappings("AddressLine2")) & "|"
                Dim theSuffix As Integer
                ' 203 is the fallback suffix ID used throughout this file whenever a lookup throws
                ' or finds nothing.
                theSuffix = 203
                Try

                    theSuffix = getStreetSuffix(theRow.Item(theMappings("StreetSuffix")))
                Catch ex As Exception
                    theSuffix = 203
                End Try

                theAddress = theAddress & theSuffix
            Case 2

                Dim theHouseNumber As String = ""
                Dim theStreetName As String = ""
                Dim theSuffix As Integer = 203
                Dim theHouseNumberColumn As String = "AddressLine1"
                ' The house number and street are read from AddressLine2 only when that column is
                ' parsed as number plus street without a suffix; otherwise they come from
                ' AddressLine1.
                If theMappings("AddressLine2Parse") = "Street Number Street Name (without suffix)" Then
                    theHouseNumberColumn = "AddressLine2"
                End If
                Dim workingHouseNumberAddress As String = theRow.Item(theMappings(theHouseNumberColumn)).ToString
                ' Splitting on a single space means repeated spaces produce empty tokens, and
                ' those are still joined into the street name.
                Dim theHouseNumberAddresses() As String = workingHouseNumberAddress.Split(" ")
                theHouseNumber = theHouseNumberAddresses(0)
                Dim theCounter As Integer
                For theCounter = 1 To theHouseNumberAddresses.Length - 1
                    ' Each token is prefixed with a space, so "123 Main" yields house "123" and
                    ' street " Main", with a leading space.
                    theStreetName = theStreetName & " " & theHouseNumberAddresses(theCounter)
                Next
                Try
                    theSuffix = getStreetSuffix(theRow.Item(theMappings("StreetSuffix")))
                Catch ex As Exception
                    theSuffix = 203
                End Try


                theAddress = theHouseNumber & "|" & theStreetName & "|" & theSuffix

            Case 3
                Dim theHouseNumber As String

                theHouseNumber = theRow.Item(theMappings("AddressLine1")).ToString

                ' Method 3 takes the house number whole from AddressLine1 and treats the last word
                ' of AddressLine2 as the suffix text.
                Dim workingStreetAddress As String = theRow.Item(theMappings("AddressLine2")).ToString
                Dim theStreetAddresses() As String = workingStreetAddress.Split(" ")
                Dim theSuffix As String = ""
                Dim theSuffixCode As Integer = 203
                theSuffix = theStreetAddresses(theStreetAddresses.Length - 1)
                Try
                    theSuffixCode = getStreetSuffix(theSuffix)
                Catch ex As Exception
                    theSuffixCode = 203
                End Try
                Dim theCounter As Integer
                Dim theStreetName As String = ""

                ' Stopping at Length - 2 leaves out the suffix word: "Oak Ridge Dr" gives street "
                ' Oak Ridge" and suffix text "Dr". A one-word line gives an empty street name.
                For theCounter = 0 To theStreetAddresses.Length - 2
                    theStreetName = theStreetName & " " & theStreetAddresses(theCounter)
                Next

                theAddress = theHouseNumber & "|" & theStreetName & "|" & theSuffixCode

            Case 4

                Dim theHouseNumber As String = ""
                Dim theStreetName As String = ""
                Dim theSuffix As String = ""
                Dim theSuffixCode As Integer = 203
                ' Method 4 takes the house number, street and suffix all from AddressLine2. For
                ' "123 Oak Ridge Dr", the first word is the house number and the last word is the
                ' suffix.
                Dim workingHouseNumberAddress As String = theRow.Item(theMappings("AddressLine2")).ToString
                Dim theHouseNumberAddresses() As String = workingHouseNumberAddress.Split(" ")
                theHouseNumber = theHouseNumberAddresses(0)
                theSuffix = theHouseNumberAddresses(theHouseNumberAddresses.Length - 1)
                Try
                    theSuffixCode = getStreetSuffix(theSuffix)
                Catch ex As Exception
                    theSuffixCode = 203
                End Try

                Dim theCounter As Integer
                ' The loop runs over the middle words only. With a single word such as "123", the
                ' house number and suffix text are the same token, and the street is empty.
                For theCounter = 1 To theHouseNumberAddresses.Length - 2
                    theStreetName = theStreetName & " " & theHouseNumberAddresses(theCounter)
                Next
          

                theAddress = theHouseNumber & "|" & theStreetName & "|" & theSuffixCode

        End Select
        ' When GetParsingMethod returns 0, no case matches and an empty string is returned.
        Return theAddress
    End Function

    ''' <summary>
    ''' The checks run in a fixed order, and the first match wins. AddressLine2 choices beat the
    ''' AddressLine1 choice, which beats a separate suffix column; if none match, the result is 0.
    ''' </summary>
    Private Function GetParsingMethod() As Integer
        Dim theMethod As Integer = 0

        If theMappings("AddressLine2Parse") = "Street Number Street Name (without suffix)" Then
            Return 2
        End If

        If theMappings("AddressLine2Parse") = "Street Number Street Name (with suffix)" Then
            Return 4
        End If

        If theMappings("AddressLine2Parse") = "Street Name (with suffix)" Then
            Return 3
        End If

        If theMappings("AddressLine1Parse") = "House Number Street Name (without suffix)" Then
            Return 2
        End If

        If theMappings("StreetSuffixParse") = "Street Suffix" Then
            Return 1
        End If
        Return theMethod
    End Function
    ''' <summary>
    ''' Looks up the suffix by its full name first, and turns to checkForAbb only if the result is
    ''' still 203.
    ''' </summary>
    Private Function getStreetSuffix(ByVal workingSuffix As String) As Integer
        Dim theSuffixID As Integer = 203
        Dim theSuffix As New BELMETEC.CALMEVIO.BELMETEC.StreetSuffix
        theSuffix = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix_Name(workingSuffix)
        ' A record with an empty StreetSuffix name is treated as not found, so the default ID
        ' stays.
        If theSuffix.StreetSuffix.Length > 0 Then
            theSuffixID = theSuffix.StreetSuffixID
        End If

        ' This also runs when the name lookup itself returned ID 203. The abbreviation check then
        ' decides the final value, which again defaults to 203.
        If theSuffixID = 203 Then
            theSuffixID = checkForAbb(workingSuffix)
        End If

        Return theSuffixID
    End Function

    Private Function checkForAbb(ByVal workingSuffix As String) As Integer
        Dim theSuffixID As Integer = 203


        Dim thecheck As Integer

        Dim theStreetSuffixFirst As String = ""
        thecheck = 0
        ' The text is cut at the first period only when the period is not the first character.
        ' "Ave." becomes "Ave" and "St.Rd" becomes "St", but ".Ave" is kept as it is.
        thecheck = workingSuffix.IndexOf(".")
        If thecheck > 0 Then
            theStreetSuffixFirst = workingSuffix.Remove(thecheck)
        Else
            theStreetSuffixFirst = workingSuffix
        End If

        Dim theAbbStreetSuffix As New BELMETEC.CALMEVIO.BELMETEC.StreetSuffixAbb
        theAbbStreetSuffix = BELMETEC.CALMEVIO.BELMETEC.StreetSuffixAbbDB.getStreetSuffixAbbByAdd(theStreetSuffixFirst)
        ' An empty abbreviation on the returned record means no match, so the method returns 203.
        If theAbbStreetSuffix.StreetSuffixAbb.Length > 0 Then
            theSuffixID = theAbbStreetSuffix.StreetSuffixID
        End If
        Return theSuffixID
    End Function
#End Region
#Region "Save Functions"
    ''' <summary>
    ''' Returns the "AddressLine1 AddressLine2" text of each row that failed to save; rows that
    ''' succeed add to recordCount instead.
    ''' </summary>
    Private Function doSave(ByVal theTable As DataTable, ByVal Custom1Name As String, ByVal Custom2Name As String, ByVal Custom3Name As String) As ArrayList
        Dim theFailedSaves As New ArrayList
        Dim theCounter As Integer = 0
        ' FailedSavesCount starts again at zero on each call, while recordCount is only ever added
        ' to here.
        FailedSavesCount = 0
        Dim theRow As DataRow
        For Each theRow In theTable.Rows
            Dim theProperty As New BELMETEC.CALMEVIO.BELMETEC.TheProperty
            Try

                ' Every field is given a default before the row is read, so a DBNull column leaves
                ' a known value in place of an unset one.
                theProperty.NFIPInfo.BaseFloodElevation = 0
                theProperty.NFIPInfo.CommunityName = ""
                theProperty.NFIPInfo.CommunityNameID = ""
                theProperty.NFIPInfo.FirmPanelDate = ""
                theProperty.NFIPInfo.FirmPanelNumber = ""
                theProperty.NFIPInfo.Suffix = ""
                theProperty.NFIPInfo.FloodWayID = 3
                theProperty.NFIPInfo.FirmZoneID = 1
                theProperty.ThePropertyAddress.AddressLine1 = ""
                theProperty.ThePropertyAddress.AddressLine2 = ""
                theProperty.ThePropertyAddress.AddressPhone = ""
                theProperty.ThePropertyAddress.CellPhone = ""
                theProperty.ThePropertyAddress.City = ""
                theProperty.ThePropertyAddress.CountyID = 3252
                theProperty.ThePropertyAddress.FirstName = ""
                theProperty.ThePropertyAddress.LastName = ""
                theProperty.ThePropertyAddress.StateID = 60
                theProperty.ThePropertyAddress.StreetSuffixID = 203
                theProperty.ThePropertyAddress.Zip = ""
                theProperty.OwnerAddress.AddressLine1 = ""
                theProperty.OwnerAddress.AddressLine2 = ""
                theProperty.OwnerAddress.AddressPhone = ""
                theProperty.OwnerAddress.CareOf = ""
                theProperty.OwnerAddress.City = ""
                theProperty.OwnerAddress.CountyID = 3252
                theProperty.OwnerAddress.FirstName = ""
                theProperty.OwnerAddress.LastName = ""
                theProperty.OwnerAddress.SameChecked = False
                theProperty.OwnerAddress.StateID = 60
                theProperty.OwnerAddress.StreetSuffixID = 203
                theProperty.OwnerAddress.Zip = ""
                theProperty.Datum = ""
                theProperty.FloorElevation = ""
                theProperty.Latitude = ""
                theProperty.Longitude = ""
                theProperty.LotNumber = ""
                theProperty.ParcelNumber = ""
                theProperty.ResidenceInformation = ""
                theProperty.Subdivision = ""
                theProperty.StructureType = ""

                ' ParcelNumber, StateID, CountyID and TotalSqFt are read without a DBNull check. A
                ' DBNull in any of them fails conversion, and the row goes to the Catch block.
                theProperty.ParcelNumber = theRow.Item("ParcelNumber")
                theProperty.IsOverwritable = True
                If theRow.Item("StrcutrueType") IsNot DBNull.Value Then
                    theProperty.StructureType = theRow.Item("StrcutrueType")
                End If
                If theRow.Item("Subdivision") IsNot DBNull.Value Then
                    theProperty.Subdivision = theRow.Item("Subdivision")
                End If
                If theRow.Item("FFE") IsNot DBNull.Value Then
                    theProperty.FloorElevation = theRow.Item("FFE")
                End If
                If theRow.Item("Datum") IsNot DBNull.Value Then
                    theProperty.Datum = theRow.Item("Datum")
                End If
                If theRow.Item("LotNumber") IsNot DBNull.Value Then
                    theProperty.LotNumber = theRow.Item("LotNumber")
                End If

                If theRow.Item("AddressLine1") IsNot DBNull.Value Then
                    theProperty.ThePropertyAddress.AddressLine1 = theRow.Item("AddressLine1")
                End If

                If theRow.Item("AddressLine2") IsNot DBNull.Value Then
                    theProperty.ThePropertyAddress.AddressLine2 = theRow.Item("AddressLine2")
                End If
                If theRow.Item("Longitude") IsNot DBNull.Value Then
                    theProperty.Longitude = theRow.Item("Longitude")
                End If

                If theRow.Item("Latitude") IsNot DBNull.Value Then
                    theProperty.Latitude = theRow.Item("Latitude")
                End If
                If theRow.Item("StreetSuffixID") IsNot DBNull.Value Then
                    theProperty.ThePropertyAddress.StreetSuffixID = theRow.Item("StreetSuffixID")
                End If
                If theRow.Item("City") IsNot DBNull.Value Then
                    theProperty.ThePropertyAddress.City = theRow.Item("City")
                End If

                theProperty.ThePropertyAddress.StateID = theRow.Item("StateID")
                theProperty.ThePropertyAddress.CountyID = theRow.Item("CountyID")


                ' A StateID column holding 0 falls back to the default state ID 60.
                If theProperty.ThePropertyAddress.StateID = 0 Then
                    theProperty.ThePropertyAddress.StateID = 60
                End If

                If theRow.Item("Zip") IsNot DBNull.Value Then
                    theProperty.ThePropertyAddress.Zip = theRow.Item("Zip")
                End If
                If theRow.Item("OwnerFirstName") IsNot DBNull.Value Then
                    theProperty.ThePropertyAddress.FirstName = theRow.Item("OwnerFirstName")
                End If
                If theRow.Item("OwnerLastName") IsNot DBNull.Value Then
                    theProperty.ThePropertyAddress.LastName = theRow.Item("OwnerLastName")
                End If
                If theRow.Item("PhoneNumber") IsNot DBNull.Value Then
                    theProperty.ThePropertyAddress.AddressPhone = theRow.Item("PhoneNumber")
                End If

                If theRow.Item("CommunityName") IsNot DBNull.Value Then
                    theProperty.NFIPInfo.CommunityName = theRow.Item("CommunityName")
                End If
                ' IsNumeric filters out DBNull and text, so CommunityID, FirmZoneID, BFE and
                ' RegFloodwayID keep their defaults unless the column holds a number.
                If IsNumeric(theRow.Item("CommunityID")) Then
                    theProperty.NFIPInfo.CommunityNameID = theRow.Item("CommunityID")
                End If

                If theRow.Item("YearOfConstruction") IsNot DBNull.Value Then
                    theProperty.YearOfConstruction = theRow.Item("YearOfConstruction")
                End If

                If theRow.Item("FirmPanel") IsNot DBNull.Value Then
                    theProperty.NFIPInfo.FirmPanelNumber = theRow.Item("FirmPanel")
                End If


                ' A SuffixID that cannot be assigned becomes "None", and a bad DateOfFirmPanel
                ' becomes an empty string, without failing the row.
                Try
                    theProperty.NFIPInfo.Suffix = theRow.Item("SuffixID")
                Catch ex As Exception
                    theProperty.NFIPInfo.Suffix = "None"
                End Try

                Try
                    theProperty.NFIPInfo.FirmPanelDate = theRow.Item("DateOfFirmPanel")
                Catch ex As Exception
                    theProperty.NFIPInfo.FirmPanelDate = ""
                End Try
                If IsNumeric(theRow.Item("FirmZoneID")) Then
                    theProperty.NFIPInfo.FirmZoneID = theRow.Item("FirmZoneID")
                End If
                If IsNumeric(theRow.Item("BFE")) Then
                    theProperty.NFIPInfo.BaseFloodElevation = theRow.Item("BFE")
                End If
                If IsNumeric(theRow.Item("RegFloodwayID")) Then
                    theProperty.NFIPInfo.FloodWayID = theRow.Item("RegFloodwayID")
                End If

                ' One new GUID identifies the property, and each child record (flood info,
                ' adjustments, addresses, square footage) gets its own GUID plus this property ID
                ' as its link.
                theProperty.ThePropertyID = Guid.NewGuid.ToString
                theProperty.NFIPInfo.PropertyID = theProperty.ThePropertyID
                theProperty.NFIPInfo.NFIPInfoID = Guid.NewGuid.ToString
                theProperty.OriginalDataBaseID = DataBaseID
                theProperty.TheAdjustments.PropertyID = theProperty.ThePropertyID
                theProperty.TheAdjustments.AdjustmentsID = Guid.NewGuid.ToString
                theProperty.ThePropertyAddress.ThePropertyID = theProperty.ThePropertyID
                theProperty.ThePropertyAddress.ThePropertyAddressID = Guid.NewGuid.ToString

                Dim theSquareFoot As New BELMETEC.CALMEVIO.BELMETEC.SquareFoot
                theSquareFoot.TotalSquareFoot = theRow.Item("TotalSqFt")
                theSquareFoot.PropertyID = theProperty.ThePropertyID
                theSquareFoot.SquareFootID = Guid.NewGuid.ToString
                ' A shape is added only when the total is positive. It is one story and uses the
                ' row's Length and Width columns as given.
                If theSquareFoot.TotalSquareFoot > 0 Then
                    Dim theSquareShape As New BELMETEC.CALMEVIO.BELMETEC.SquareShape
                    With theSquareShape
                        .Description = "Imported Data"
                        .Length = theRow.Item("Length")
                        .Stories = 1
                        .Width = theRow.Item("Width")
                        .SquareShapeID = Guid.NewGuid.ToString
                        .SquareFootID = theSquareFoot.SquareFootID
                    End With
                    theSquareFoot.SquareShapes.add(theSquareShape)
                End If



                theProperty.TheSquareFoot = theSquareFoot

                theProperty.OwnerAddress.ThePropertyID = theProperty.ThePropertyID
                theProperty.OwnerAddress.OwnerAddressID = Guid.NewGuid.ToString

                ' The property is added first, its square footage second, and UpdateProperty runs
                ' last. Each step uses the property ID set above.
                BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.AddProperty(theProperty)
                BELMETEC.CALMEVIO.BELMETEC.SquareFoot.AddSquareFootForProperty(theProperty.TheSquareFoot, theProperty.ThePropertyID, "Property")
                BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateProperty(theProperty, Nothing)

                ' The row is counted before custom fields are written, because doCustomFields
                ' handles its own errors and a custom field failure never marks the row as failed.
                recordCount += 1
                doCustomFields(theRow, Custom1Name, Custom2Name, Custom3Name, theProperty.ThePropertyID)

            Catch ex As Exception
                ' Any failure in this row shows a message box, adds to FailedSavesCount, and
                ' leaves the loop running on the next row.
                MsgBox(ex.Message)
                FailedSavesCount += 1
                ' If the exception happened before the address columns were read, this entry holds
                ' the empty defaults.
                theFailedSaves.Add(theProperty.ThePropertyAddress.AddressLine1 & " " & theProperty.ThePropertyAddress.AddressLine2)
                Try
                    ' Removes whatever part of the property was already saved; a failure of this
                    ' delete is ignored so that the error still gets logged.
                    BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.deleteProperty(theProperty.ThePropertyID)
                Catch ex2 As Exception

                End Try
                ' The form name, time, stack trace and source travel with the exception to
                ' ErrorWriter.
                Dim theError As New System.Collections.Specialized.NameValueCollection
                theError.Add("Form Name", Me.Name)
                theError.Add("Date / Time", Now)
                theError.Add("Stack Trace", ex.StackTrace)
                theError.Add("The Source", ex.Source)

                ErrorWriter.Publish(ex, theError)
            End Try
        Next
        Return theFailedSaves
    End Function
    ''' <summary>
    ''' Writes the row's customColumn1 and customColumn2 values against the saved property.
    ''' </summary>
    Private Sub doCustomFields(ByVal theRow As DataRow, ByVal Custom1Name As String, ByVal Custom2Name As String, ByVal Custom3Name As String, ByVal PropertyID As String)
        Try
            ' didCFCheck is form-level state, so the field lookup and creation run once per import
            ' run rather than once per row.
            If didCFCheck = False Then
                If Custom1Name.Length > 0 Then
                    Custom1Field = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(theCustom1Name)
                    ' A lookup result with no CustomFieldID is treated as not existing. A new
                    ' definition is then created with a fresh GUID and stored, and the rest of the
                    ' import reuses it.
                    If Custom1Field.CustomFieldID Is Nothing Then
                        Custom1Field.CustomFieldID = Guid.NewGuid.ToString
                        Custom1Field.CustomField = Custom1Name
                        Custom1Field.DateOfLastMod = Date.Now.ToString
                        Custom1Field.IsDefault = False
                        Custom1Field.IsUnique = False
                        Custom1Field.OriginalDatabaseID = frmMDIParent.theDataBase.DataBaseID
                        BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomField(Custom1Field.CustomFieldID, Custom1Field.CustomField, Custom1Field.OriginalDatabaseID, False, False)
                    End If
                Else
                    ' An empty name clears the cached field, so that column's value is never
                    ' written.
                    Custom1Field = Nothing
                End If
                If Custom2Name.Length > 0 Then
                    Custom2Field = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(theCustom2Name)
                    If Custom2Field.CustomFieldID Is Nothing Then
                        Custom2Field.CustomFieldID = Guid.NewGuid.ToString
                        Custom2Field.CustomField = Custom2Name
                        Custom2Field.DateOfLastMod = Date.Now.ToString
                        Custom2Field.IsDefault = False
                        Custom2Field.IsUnique = False
                        Custom2Field.OriginalDatabaseID = frmMDIParent.theDataBase.DataBaseID
                        BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomField(Custom2Field.CustomFieldID, Custom2Field.CustomField, Custom2Field.OriginalDatabaseID, False, False)
                    End If
                Else
                    Custom2Field = Nothing
                End If

                ' The flag is set only after both lookups succeed. If one throws, the check is
                ' tried again on the next row.
                didCFCheck = True
            End If
            ' Each property gets the same field definition, with theValue replaced by the value
            ' from the current row.
            If Custom1Field IsNot Nothing Then
                Custom1Field.theValue = theRow.Item("customColumn1")
                BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(Custom1Field, PropertyID)
            End If
            If Custom2Field IsNot Nothing Then
                Custom2Field.theValue = theRow.Item("customColumn2")
                BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(Custom2Field, PropertyID)
            End If
        Catch ex As Exception
            ' Errors here are logged and swallowed, so doSave still counts the row as saved.
            Dim theError As New System.Collections.Specialized.NameValueCollection
            theError.Add("Form Name", Me.Name)
            theError.Add("Date / Time", Now)
            theError.Add("Stack Trace", ex.StackTrace)
            theError.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, theError)
        End Try

    End Sub

    ''' <summary>
    ''' Resolves a state name or abbreviation to its ID, falling back to 60. Text is cut at the
    ''' first period, so "Fla." becomes "Fla".
    ''' </summary>
    Private Function getTheState(ByVal theState As String) As Integer
        Dim theStateID As Integer = 60
        Try
            If theState.Contains(".") Then
                Dim thecheck As Integer = -1
                thecheck = theState.IndexOf(".")
                theState = theState.Remove(thecheck)
            End If

            ' Text longer than two characters, such as "Texas", is looked up as a full name;
            ' shorter text, such as "TX", is looked up as an abbreviation.
            If theState.Length > 2 Then
                theStateID = BELMETEC.CALMEVIO.BELMETEC.State.getState_Name(theState)
            Else
                theStateID = BELMETEC.CALMEVIO.BELMETEC.State.getState_Abb(theState)
            End If

        Catch ex As Exception
            ' Any exception, including one from Nothing input, returns the default ID 60.
            theStateID = 60
        End Try
        Return theStateID
    End Function
    ''' <summary>
    ''' Finds the county by its name within the state named by theStateID, falling back to 3252.
    ''' </summary>
    Private Function getTheCounty(ByVal theCounty As String, ByVal theStateID As Integer) As Integer
        Dim theCountyID As Integer = 3252
        Try
            ' The state ID is first turned into its state name, which the county lookup then
            ' needs.
            theCountyID = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByCountyNameAndState(theCounty, BELMETEC.CALMEVIO.BELMETEC.State.getState(theStateID).State).CountyID
        Catch ex As Exception
            theCountyID = 3252
        End Try
        ' A lookup that succeeds but returns ID 0 is also treated as not found.
        If theCountyID = 0 Then
            theCountyID = 3252
        End If
        Return theCountyID
    End Function
#End Region

End Class
