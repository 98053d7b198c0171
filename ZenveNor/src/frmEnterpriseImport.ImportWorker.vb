' Converts each row of importDataTable into a row of a fixed-layout DataTable, then passes the
' finished table to doSave and reports the outcome as text. theMappings says which source column
' feeds each target field, and a blank mapping skips that field. Helpers turn raw cell text into
' the stored values: getTheName, getTheSuffix, getFirmZone, getFloodWayID, getTheState,
' getTheCounty, BuildAddress and doFactoring. The work runs in a BackgroundWorker DoWork handler,
' so the summary string leaves through e.Result for the completion handler. The two custom columns
' exist only when their mapping settings enable them, and the same test guards both creating and
' filling them.
Imports BELMETEC.CALMEVIO.BELMETEC

Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on a worker thread and reads importDataTable and theMappings. It also rewrites two
    ''' label entries in theMappings. Any source row that throws outside the per-field Try blocks is
    ''' left out of the target table, and its position is recorded in badRowIndex.
    ''' </summary>
    Private Sub bcgWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        ' The target table is built fresh on every run. Its column names are the keys used by
        ' every later row(...) assignment, so renaming a column here needs the same change in each
        ' assignment that uses it.
        Dim wksBELMETEC As New DataTable
        Dim column As DataColumn = New DataColumn("ParcelNumber")
        'create the data table columns that are the same for all uploads
        column.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(column)

        Dim column13 As DataColumn = New DataColumn("LotNumber")
        column13.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(column13)

        Dim columnADLine1 As DataColumn = New DataColumn("AddressLine1")
        columnADLine1.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnADLine1)

        Dim columnSuffix As DataColumn = New DataColumn("StreetSuffixID")
        ' Columns typed Int32, Double or DateTime convert whatever is assigned to them and throw
        ' when that fails. This is why the numeric and date assignments below either sit in their
        ' own Try or fall back to a numeric default.
        columnSuffix.DataType = System.Type.GetType("System.Int32")
        wksBELMETEC.Columns.Add(columnSuffix)

        Dim columnADLine2 As DataColumn = New DataColumn("AddressLine2")
        columnADLine2.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnADLine2)

        Dim columnCity As DataColumn = New DataColumn("City")
        columnCity.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnCity)


        Dim columnCounty As DataColumn = New DataColumn("CountyID")
        columnCounty.DataType = System.Type.GetType("System.Int32")
        wksBELMETEC.Columns.Add(columnCounty)

        Dim columnState As DataColumn = New DataColumn("StateID")
        columnState.DataType = System.Type.GetType("System.Int32")
        wksBELMETEC.Columns.Add(columnState)

        Dim columnZip As DataColumn = New DataColumn("Zip")
        columnZip.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnZip)

        Dim columnOwnerFirstName As DataColumn = New DataColumn("OwnerFirstName")
        columnOwnerFirstName.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnOwnerFirstName)
        Dim columnOwnerLastName As DataColumn = New DataColumn("OwnerLastName")
        columnOwnerLastName.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnOwnerLastName)

        Dim columnCommunityName As DataColumn = New DataColumn("CommunityName")
        columnCommunityName.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnCommunityName)

        Dim columnCommunityID As DataColumn = New DataColumn("CommunityID")
        columnCommunityID.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnCommunityID)

        Dim columnYearOfConst As DataColumn = New DataColumn("YearOfConstruction")
        columnYearOfConst.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnYearOfConst)

        Dim columnPanelNumber As DataColumn = New DataColumn("FirmPanel")
        columnPanelNumber.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnPanelNumber)

        Dim columnSuffixID As DataColumn = New DataColumn("SuffixID")
        columnSuffixID.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnSuffixID)


        Dim columnDateOfFirmPanel As DataColumn = New DataColumn("DateOfFirmPanel")
        ' DateOfFirmPanel is the only DateTime column. A row whose date can't be read or converted
        ' keeps DBNull here.
        columnDateOfFirmPanel.DataType = System.Type.GetType("System.DateTime")
        wksBELMETEC.Columns.Add(columnDateOfFirmPanel)

        Dim columnFirmZone As DataColumn = New DataColumn("FirmZoneID")
        columnFirmZone.DataType = System.Type.GetType("System.Int32")
        wksBELMETEC.Columns.Add(columnFirmZone)

        Dim columnBFE As DataColumn = New DataColumn("BFE")
        columnBFE.DataType = System.Type.GetType("System.Double")
        wksBELMETEC.Columns.Add(columnBFE)

        Dim columnRegFloodway As DataColumn = New DataColumn("RegFloodwayID")
        columnRegFloodway.DataType = System.Type.GetType("System.Int32")
        wksBELMETEC.Columns.Add(columnRegFloodway)


        Dim columnLongitude As DataColumn = New DataColumn("Longitude")
        columnLongitude.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnLongitude)

        Dim columnLatitude As DataColumn = New DataColumn("Latitude")
        columnLatitude.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnLatitude)
        'start mapped columns here...
        Dim columnStructureType As DataColumn = New DataColumn("StrcutrueType")
        ' The structure-type assignment further down uses this exact name, "StrcutrueType", so
        ' both spellings must stay identical.
        columnStructureType.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnStructureType)

        Dim columnPhoneNumber As DataColumn = New DataColumn("PhoneNumber")
        columnPhoneNumber.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnPhoneNumber)

        Dim columnUnit As DataColumn = New DataColumn("Unit")
        columnUnit.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnUnit)

        Dim columnDirection As DataColumn = New DataColumn("Direction")
        columnDirection.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnDirection)

        Dim columnSubdivision As DataColumn = New DataColumn("Subdivision")
        columnSubdivision.DataType = System.Type.GetType("System.String")
        wksBELMETEC.Columns.Add(columnSubdivision)

        Dim columnFFE As DataColumn = New DataColumn("FFE")
        columnFFE.DataType = System.Type.GetType("System.Double")
        wksBELMETEC.Columns.Add(columnFFE)

        Dim columnDatum As DataColumn = New DataColumn("Datum")
        columnDatum.DataType = System.Type.GetType("System.String")

        wksBELMETEC.Columns.Add(columnDatum)

        Dim columnTotalSqFt As DataColumn = New DataColumn("TotalSqFt")
        columnTotalSqFt.DataType = System.Type.GetType("System.Double")
        wksBELMETEC.Columns.Add(columnTotalSqFt)

        Dim columnLength As DataColumn = New DataColumn("Length")
        columnLength.DataType = System.Type.GetType("System.Double")
        wksBELMETEC.Columns.Add(columnLength)

        Dim columnWidth As DataColumn = New DataColumn("Width")
        columnWidth.DataType = System.Type.GetType("System.Double")
        wksBELMETEC.Columns.Add(columnWidth)

        '******************************************'
        'create the data table columns that are optional for import
        If CInt(theMappings.Item("Custom1Index")) > 0 And CBool(theMappings.Item("Custom1Visible")) Then
            ' Custom column 1 is created only when Custom1Index is above zero and Custom1Visible
            ' is true. The fill step at the end of each row repeats this test, so the column it
            ' writes always exists. And evaluates both conversions, so a mapping value that CInt
            ' or CBool can't convert throws before any row is read.
            Dim columnCustom1 As DataColumn = New DataColumn("customColumn1")
            columnCustom1.DataType = System.Type.GetType("System.String")
            wksBELMETEC.Columns.Add(columnCustom1)
        Else
            'dont create the column
        End If

        If CInt(theMappings.Item("Custom2Index")) > 0 And CBool(theMappings.Item("Custom2Visible")) Then
            ' Same rule as custom column 1, driven by Custom2Index and Custom2Visible.
            Dim columnCustom2 As DataColumn = New DataColumn("customColumn2")
            columnCustom2.DataType = System.Type.GetType("System.String")
            wksBELMETEC.Columns.Add(columnCustom2)
        Else
            'dont create the column
        End If



        '**************************************************************

        'begin the import process from the source spreadsheet
        Dim i As Integer = 1

        Dim squareF As New SquareFoot()
        ' recCount ends as importDataTable.Rows.Count once the loop has run. With no source rows
        ' it stays 0, and the summary totals come out as 0.
        Dim recCount As Integer = 0
        ' badRowIndex collects the i value of each source row whose conversion threw outside a
        ' field-level Try.
        Dim badRowIndex As New ArrayList
        ' i starts at 1 and is incremented after every row, whether it failed or not. It is
        ' therefore the 1-based position of dr in importDataTable.
        For Each dr As DataRow In importDataTable.Rows
            recCount = importDataTable.Rows.Count
            squareF = Nothing

            Try


                Dim ParcelNumber As String = ""
                Dim LotNumber As String = ""
                Dim YearBuilt As String = ""
                Dim NumOfStories As Integer = 203
                Dim FirmPanel As String = ""
                Dim GuageNumber As String = ""
                Dim StateID As Integer = 60
                Dim ImprovementType As Integer = 3252
                Dim LastName As String = ""
                Dim MiddleInitial As String = ""
                Dim FirmCommunityNumber As String = ""
                Dim CommunityName As String = ""
                Dim CommunityID As String = ""
                Dim DateOfConst As String = ""
                Dim strFirmPanel As String = ""
                Dim SuffixID As String = ""
                Dim strDateOfFirmPanel As String = ""
                ' FirmZoneID 1 and RegFloodwayID 3 are the values stored when the FirmZone or
                ' RegFloodway mapping is blank.
                Dim FirmZoneID As Integer = 1
                Dim BFE As Double = 0.0
                Dim RegFloodwayID As Integer = 3
                Dim ResidentialString As String = ""
                Dim NonResidentialString As String = ""
                Dim Unit As String = ""
                ' "Not Provided" is stored when the StructureType gate is off, or when the cell
                ' matches neither configured label.
                Dim StrcutrueType As String = "Not Provided"
                Dim PhoneNumber As String = ""
                Dim Subdivision As String = ""
                Dim TotalSqFt As Double = 0.0
                Dim Datum As String = ""
                Dim FFEValue As Double = 0.0

                ' NewRow gives a row with the table's schema and DBNull in every column. The row
                ' is added only at the end, so an exception anywhere outside the inner Try blocks
                ' discards the partly filled row.
                Dim row As DataRow = wksBELMETEC.NewRow()

                'import data into these columns fore future and to ensure export works
                If theMappings.Item("Subdivision") <> "" Then
                    ' The mapping value names the source column to read. Assigning the cell to a
                    ' String throws for DBNull or for a column that isn't there, and the catch
                    ' turns that into an empty string. The same read pattern repeats for most text
                    ' fields below.
                    Try
                        Subdivision = dr.Item(theMappings.Item("Subdivision"))
                    Catch ex As Exception
                        Subdivision = ""
                    End Try
                End If
                row("Subdivision") = Subdivision


                If theMappings.Item("Datum") <> "" Then
                    Try
                        Datum = dr.Item(theMappings.Item("Datum"))
                    Catch ex As Exception
                        Datum = ""
                    End Try
                End If
                row("Datum") = Datum


                'get the FFE and set it to the data table
                Dim strFFE As String = ""
                If theMappings.Item("FFE") <> "" Then
                    Try
                        strFFE = dr.Item(theMappings.Item("FFE"))
                    Catch ex As Exception
                        strFFE = Nothing
                    End Try
                End If

                ' CType to Double throws for text that isn't a number, and FFE then stores 0. For
                ' example, "12.5" stores 12.5, while "12.5 ft" stores 0.
                Try
                    row("FFE") = CType(strFFE, Double)
                Catch ex As Exception
                    row("FFE") = 0
                End Try

                'get the parcel number and set it to the data table
                If theMappings.Item("ParcelNumber") <> "" Then
                    Try
                        ParcelNumber = dr.Item(theMappings.Item("ParcelNumber"))
                    Catch ex As Exception
                        ParcelNumber = ""
                    End Try
                End If
                row("ParcelNumber") = ParcelNumber

                'get the Lot number and set it to the data table
                If theMappings.Item("LotNumber") <> "" Then
                    Try
                        LotNumber = dr.Item(theMappings.Item("LotNumber"))
                    Catch ex As Exception
                        LotNumber = ""
                    End Try
                End If
                row("LotNumber") = LotNumber

                'get the name
                Dim count As Integer = 0
                Dim index As Integer = 0
                ' getTheName returns an ArrayList whose first two items become the owner's first
                ' and last name. A list with fewer than two items throws here, which sends the
                ' whole row to badRowIndex.
                Dim tmp As ArrayList = getTheName(dr)
                row("OwnerFirstName") = tmp.Item(0)
                row("OwnerLastName") = tmp.Item(1)

                'get the structureType and set it to the data table
                If CInt(theMappings.Item("StructureType")) > 0 Then


                    Try
                        ' Blank Residential or NonResidential labels are replaced with defaults
                        ' inside theMappings itself. The replacement therefore stays in place for
                        ' every later row.
                        If theMappings.Item("ResidentialString").ToString.Trim.Length < 1 Then
                            theMappings.Item("ResidentialString") = "Residential"
                        End If
                        If theMappings.Item("NonResidentialString").ToString.Trim.Length < 1 Then
                            theMappings.Item("NonResidentialString") = "NonResidential"
                        End If

                        ' Matching is case-insensitive through ToUpper, so a cell "residential"
                        ' with the label "Residential" gives "Residential". The second test runs
                        ' after the first, so if both labels are equal a matching cell ends as
                        ' "NonResidential". A failed read, such as a missing StructureTypeString
                        ' column, stores an empty string instead of "Not Provided".
                        If dr.Item(theMappings.Item("StructureTypeString")).ToString.ToUpper = theMappings.Item("ResidentialString").ToString.ToUpper Then
                            StrcutrueType = "Residential"
                        End If
                        If dr.Item(theMappings.Item("StructureTypeString")).ToString.ToUpper = theMappings.Item("NonResidentialString").ToString.ToUpper Then
                            StrcutrueType = "NonResidential"
                        End If
                    Catch ex As Exception
                        StrcutrueType = ""
                    End Try
                End If
                row("StrcutrueType") = StrcutrueType


                'get the phone number and set it to the data table
                If theMappings.Item("PhoneNumber") <> "" Then
                    Try
                        PhoneNumber = dr.Item(theMappings.Item("PhoneNumber"))
                    Catch ex As Exception
                        PhoneNumber = ""
                    End Try
                End If
                row("PhoneNumber") = PhoneNumber

                'get the community name and set it to the data table
                If theMappings.Item("CommunityName") <> "" Then
                    Try
                        CommunityName = dr.Item(theMappings.Item("CommunityName"))
                    Catch ex As Exception
                        CommunityName = ""
                    End Try
                End If
                row("CommunityName") = CommunityName

                'get the community id and set it to the data table
                If theMappings.Item("CommunityID") <> "" Then
                    Try
                        CommunityID = dr.Item(theMappings.Item("CommunityID"))
                    Catch ex As Exception
                        CommunityID = ""
                    End Try
                End If
                row("CommunityID") = CommunityID


                'get the year of construction and set it to the data table
                If theMappings.Item("DateOfConstruction") <> "" Then
                    Try
                        DateOfConst = dr.Item(theMappings.Item("DateOfConstruction"))
                    Catch ex As Exception
                        DateOfConst = ""
                    End Try
                End If
                row("YearOfConstruction") = DateOfConst


                'get the FirmPanel and set it to the data table
                If theMappings.Item("FirmPanel") <> "" Then
                    Try
                        strFirmPanel = dr.Item(theMappings.Item("FirmPanel"))
                    Catch ex As Exception
                        strFirmPanel = Nothing
                    End Try
                End If
                row("FirmPanel") = strFirmPanel

                'get the suffix id and set it to the data table
                If theMappings.Item("Suffix") <> "" Then
                    Dim theSuffix As String = ""
                    Try
                        ' A failed read leaves theSuffix empty.
                        theSuffix = dr.Item(theMappings.Item("Suffix"))
                    Catch ex As Exception
                        SuffixID = ""
                    End Try
                    ' getTheSuffix runs whenever a Suffix mapping exists, including after a failed
                    ' read, and its result is what SuffixID holds afterwards.
                    SuffixID = getTheSuffix(theSuffix)
                End If
                row("SuffixID") = SuffixID


                'get the date of the FirmPanel and set it to the data table
                If theMappings.Item("DateOfFirmPanel") <> "" Then
                    Try
                        strDateOfFirmPanel = dr.Item(theMappings.Item("DateOfFirmPanel"))
                    Catch ex As Exception
                        strDateOfFirmPanel = Nothing
                    End Try
                End If
                Try
                    ' Converting the text with CType to Date depends on its format. Text that
                    ' can't be converted leaves DateOfFirmPanel as DBNull, and the rest of the row
                    ' continues normally.
                    row("DateOfFirmPanel") = CType(strDateOfFirmPanel, Date)
                Catch ex As Exception

                End Try


                'get the FirmZone and set it to the data table
                If theMappings.Item("FirmZone") <> "" Then
                    Dim theZone As String = ""
                    Try
                        theZone = dr.Item(theMappings.Item("FirmZone"))
                    Catch ex As Exception
                        FirmZoneID = 1
                    End Try
                    ' getFirmZone runs whenever a FirmZone mapping exists, and its return value is
                    ' the one stored. After a failed read it receives an empty theZone.
                    FirmZoneID = getFirmZone(theZone)
                End If
                row("FirmZoneID") = FirmZoneID


                'get the Longitude and set it to the data table
                Dim strLongitude As String = ""
                If theMappings.Item("Longitude") <> "" Then
                    Try
                        strLongitude = dr.Item(theMappings.Item("Longitude"))
                    Catch ex As Exception
                        strLongitude = ""
                    End Try
                End If
                row("Longitude") = strLongitude

                'get the Latitude and set it to the data table
                Dim strLatitude As String = ""
                If theMappings.Item("Latitude") <> "" Then
                    Try
                        strLatitude = dr.Item(theMappings.Item("Latitude"))
                    Catch ex As Exception
                        strLatitude = ""
                    End Try
                End If
                row("Latitude") = strLatitude


                'get the BFE and set it to the data table
                If theMappings.Item("BFE") <> "" Then
                    Try
                        ' The cell is assigned straight into a Double. A blank or non-numeric cell
                        ' throws and leaves BFE at 0.0.
                        BFE = dr.Item(theMappings.Item("BFE"))
                    Catch ex As Exception
                        BFE = 0.0
                    End Try
                End If
                row("BFE") = BFE

                'get the regulatory floodway and set it to the data table
                If theMappings.Item("RegFloodway") <> "" Then
                    Dim theRegFloodway As String = ""
                    Try
                        theRegFloodway = dr.Item(theMappings.Item("RegFloodway"))
                    Catch ex As Exception
                        RegFloodwayID = 3
                    End Try
                    ' As with the zone, getFloodWayID decides the stored value, receiving an empty
                    ' string when the read failed.
                    RegFloodwayID = getFloodWayID(theRegFloodway)
                End If
                row("RegFloodwayID") = RegFloodwayID

                'get the explicitAddress
                Dim add As String = ""

                add = BuildAddress(dr)

                Dim arrStr() As String = add.Split("|"c)

                ' With fewer than three parts, or a suffix part that isn't an integer, the
                ' assignments made before the failure stay and the rest remain DBNull. The row
                ' still continues.
                Try
                    row("AddressLine1") = arrStr(0).Trim
                    row("AddressLine2") = arrStr(1).Trim
                    row("StreetSuffixID") = arrStr(2)
                Catch ex As Exception
                End Try
                'get the city, county, state and data and set it to the data table

                If theMappings.Item("City") <> "" Then
                    Try
                        ' City stays DBNull when there is no City mapping.
                        row("City") = dr.Item(theMappings.Item("City"))
                    Catch ex As Exception
                        row("City") = ""
                    End Try

                End If

                ' StateID gets 60 before the lookup, so it stays 60 when there is no State mapping
                ' or when getTheState throws.
                row("StateID") = 60



                If theMappings.Item("State") <> "" Then
                    Try
                        row("StateID") = Me.getTheState(dr.Item(theMappings.Item("State")).ToString)

                    Catch ex As Exception
                    End Try
                End If

                ' CountyID defaults to 3252, and the county lookup runs only for a StateID
                ' strictly between 0 and 60. A state ID of 12 calls getTheCounty with 12, while 60
                ' or 0 keeps 3252. If getTheCounty throws, 3252 remains.
                row("CountyID") = 3252
                If row("StateID") < 60 And row("StateID") > 0 Then
                    If theMappings.Item("County") <> "" Then
                        Try

                            row("CountyID") = Me.getTheCounty(dr.Item(theMappings.Item("County")).ToString, CInt(row.Item("StateID").ToString))

                        Catch ex As Exception
                        End Try
                    End If
                End If

                If theMappings.Item("Zip") <> "" Then
                    Try
                        ' Zip has no default, so it stays DBNull when the mapping is blank.
                        row("Zip") = dr.Item(theMappings.Item("Zip"))

                    Catch ex As Exception
                        row("Zip") = Nothing
                    End Try
                End If


                'get unit 
                If theMappings.Item("Unit") <> "" Then
                    Try
                        ' A non-blank unit is appended to AddressLine1; for example, "12 Main St"
                        ' with unit "3B" gives "12 Main St Apt/Unit 3B". This step must come after
                        ' the address split that sets AddressLine1. The Unit column itself is
                        ' written only in the catch.
                        If dr.Item(theMappings.Item("Unit")).ToString.Trim.Length > 0 Then row("AddressLine1") = row.Item("AddressLine1") & " Apt/Unit " & dr.Item(theMappings.Item("Unit"))
                    Catch ex As Exception
                        row("Unit") = ""
                    End Try
                End If


                'get direction 
                If theMappings.Item("Direction") <> "" Then
                    Try
                        ' Direction is prefixed to City, so "N" and "Riverton" give "N Riverton".
                        ' This step must run after City is set.
                        row("City") = dr.Item(theMappings.Item("Direction")) & " " & row.Item("City")
                    Catch ex As Exception
                        row("Unit") = ""
                    End Try
                End If


                '<------------------------------total sqfootage processing-------------------------------------->
                'get the total square footage and set it to the table
                If theMappings.Item("TotalSqFt") <> "" Then
                    Dim TotalSquareFootage As Double
                    Dim h As Hashtable
                    Try
                        ' The cell is read straight into a Double. A blank or non-numeric value
                        ' falls to 0.0 in the catch.
                        TotalSquareFootage = dr.Item(theMappings.Item("TotalSqFt"))

                    Catch ex As Exception
                        TotalSquareFootage = 0.0

                    End Try
                    ' A total of zero or less skips doFactoring and leaves Length and Width as
                    ' DBNull. TotalSqFt still stores the number read.
                    If TotalSquareFootage > 0 Then

                        h = New Hashtable
                        ' doFactoring turns the total into a Hashtable whose "Length" and "Width"
                        ' entries fill the two dimension columns.
                        h = Me.doFactoring(TotalSquareFootage)

                        row("Length") = h.Item("Length")
                        row("Width") = h.Item("Width")
                    End If
                    row("TotalSqFt") = TotalSquareFootage
                Else
                    row("TotalSqFt") = 0
                End If

                '<------------------------------total sqfootage processing-------------------------------------->
                If CInt(theMappings.Item("Custom1Index")) > 0 And CBool(theMappings.Item("Custom1Visible")) Then
                    ' There is no Try here. If the column named by Custom1Text can't be read, the
                    ' exception reaches the outer catch and the whole row is counted as bad.
                    row("customColumn1") = dr.Item(theMappings.Item("Custom1Text"))
                Else
                    'dont create the column
                End If
                If CInt(theMappings.Item("Custom2Index")) > 0 And CBool(theMappings.Item("Custom2Visible")) Then
                    ' Same as custom column 1, reading the column named by Custom2Text.
                    row("customColumn2") = dr.Item(theMappings.Item("Custom2Text"))
                Else
                    'dont create the column
                End If
                ' Only rows that reach this line enter the table handed to doSave.
                wksBELMETEC.Rows.Add(row)
                '<------------------------------import all the values into the data table-------------------------------------->
            Catch ex As Exception
                ' i is the 1-based source position, and the summary prints it plus one. The first
                ' source row failing is therefore reported as row 2.
                badRowIndex.Add(i)
            End Try
            i = i + 1
        Next

        Dim failedSaves As New ArrayList
        ' doSave receives the finished table and the three custom text mappings. It returns an
        ' ArrayList of strings, one per record it could not write, which is used in the summary
        ' below.
        failedSaves = doSave(wksBELMETEC, theMappings.Item("Custom1Text"), theMappings.Item("Custom2Text"), theMappings.Item("Custom3Text"))


        ' The opening line pairs recordCount with recCount, the total number of source rows.
        Dim x As String = "Mapped " & recordCount & " records of " & recCount & " records."
        For Each val As Integer In badRowIndex
            ' Each failed mapping gets its own line, so three bad rows add three lines.
            x += vbCrLf & "The record in row " & val + 1 & " failed to import"
        Next

        ' The count written is the source rows minus the rows that failed mapping and the rows that
        ' failed to save. For example, 10 rows with 2 failures gives "Wrote 8".
        x += vbCrLf & "Wrote " & recCount - badRowIndex.Count - failedSaves.Count & " records into the database."
        ' The lines naming each unwritten record are added only when FailedSavesCount is above
        ' zero.
        If FailedSavesCount > 0 Then
            For Each j As String In failedSaves
                x += vbCrLf & "The record for " & j & " could not be written to the database."
            Next
        End If
        ' e.Result carries the summary to the RunWorkerCompleted handler. This method never
        ' touches the form's controls, which belong to the UI thread.
        e.Result = x
    End Sub
End Class
