' Imports property records from a folder of exported data into the local store and builds the
' summary tables that describe what can be imported. CreateSummaryDataSet defines a Properties
' table and an Assessments table linked by property ID. ImportProperties walks the rows of the
' form's ds data set, whose first table uses the same column names as that Properties table, and
' calls CreateProperty for each row marked for import or overwrite. CreateProperty reads that
' property's PropertyData.xml from under selectedPath, fills one TheProperty object table by table
' and saves it through the library's add or update calls. The methods share form-level state: the
' import and overwrite counters, the progress flag, CFHash and the selected folder path.
Partial Public Class frmImport
    Inherits System.Windows.Forms.Form


#Region " Private Methods "
    ''' <summary>
    ''' Returns a name that does not yet exist in outgoingDir by inserting "_n" before the extension
    ''' and raising n until File.Exists reports no file. Numbering starts at 1, so the unnumbered
    ''' name is never returned even when it is free. The return type is not declared, so the string
    ''' comes back as Object.
    ''' </summary>
    Private Function CreateFileName(ByVal outgoingDir As String, ByVal FileName As String)        'checking to see if dir exists at specified DIR and then...
        Dim cntr As Integer                                                                         'if it does rename it
        Dim realName As String = ""
        Dim realExtension As String = ""
        Dim newName As String = ""
        cntr = 1
        ' The last four characters are taken as the dot and a three-letter extension. For
        ' "photo.jpg", realName is "photo", realExtension is ".jpg" and the first candidate is
        ' "photo_1.jpg". If that exists, "photo_2.jpg" is tried, and so on. A name shorter than
        ' four characters makes Substring throw.
        realName = FileName.Substring(0, FileName.Length - 4)
        realExtension = FileName.Replace(realName, "")
        newName = realName & "_" & cntr & realExtension
        ' Each candidate is checked as a full path under outgoingDir, so only a clash inside that
        ' folder moves the counter on.
        Do While System.IO.File.Exists(System.IO.Path.Combine(outgoingDir, newName))  ' returns True.
            cntr = cntr + 1
            newName = realName & "_" & cntr & realExtension
        Loop
        Return newName
    End Function

    ''' <summary>
    ''' Copies slocFile to sdesFile and replaces any existing destination. Every exception is caught
    ''' and discarded, including a missing source or a locked destination, so the caller gets no
    ''' sign of whether the copy happened.
    ''' </summary>
    Private Sub CopyFile(ByVal slocFile As String, ByVal sdesFile As String)
        Try
            Dim copyFileBMP As New System.IO.FileInfo(slocFile)
            ' FileInfo.CopyTo without the overwrite flag throws if the destination exists, so an
            ' existing file is deleted first, but only when the source is there to replace it.
            If System.IO.File.Exists(sdesFile) AndAlso copyFileBMP.Exists Then
                ' The old destination is already gone before CopyTo runs, so if the copy then
                ' fails, neither the old nor a new file is left at sdesFile.
                System.IO.File.Delete(sdesFile)
                copyFileBMP.CopyTo(sdesFile)
            Else
                ' With no destination present, CopyTo creates it. This branch is also taken when
                ' the source is missing, and CopyTo then throws into the empty catch.
                copyFileBMP.CopyTo(sdesFile)
            End If
            copyFileBMP = Nothing
        Catch exp As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Processes every row of ds.Tables(0), reading the "Import Property", "OverwriteProp",
    ''' "PropertyID" and "FileReference" columns. "Import Property" is tested first, and
    ''' "OverwriteProp" is only checked when it is False, so a row with both flags set is imported
    ''' as new. Rows with neither flag are skipped but still advance the progress counter.
    ''' </summary>
    Private Sub ImportProperties()
        For Each theRow As DataRow In ds.Tables(0).Rows
            If theRow("Import Property") = True Then
                ' This call sits outside any Try, so an exception here ends the loop and the
                ' remaining rows are not processed. A failure inside CreateProperty, by contrast,
                ' is swallowed and the loop moves on. For a new import, CheckForDeletion runs
                ' before CreateProperty; for an overwrite it runs afterwards.
                CheckForDeletion(theRow("PropertyID"))
                Try
                    CreateProperty(theRow("FileReference"), "New")
                Catch exp As Exception

                End Try
            ElseIf theRow("OverwriteProp") = True Then
                ' The flag and counter are updated before the attempt, so a row whose
                ' CreateProperty call fails is still counted as an overwrite.
                importedOverwrites = True
                numOfPropOverwrites = numOfPropOverwrites + 1
                Try
                    CreateProperty(theRow("FileReference"), "Overwrite")
                Catch exp As Exception

                End Try
                ' This has its own Try, so it still runs after a failed create, and its own
                ' failure is swallowed separately.
                Try
                    CheckForDeletion(theRow("PropertyID"))
                Catch exp As Exception

                End Try
            End If
            ' Raises incrementProgressValue once every onePercentValue rows. The check comes
            ' before the increment. With onePercentValue = 3 and the counter starting at 0, the
            ' check reads 0, 1 and 2 on rows one to three and reads 3 on row four, which sets the
            ' flag and resets the counter to 0; the increment then makes it 1. The flag is next
            ' set on row seven. It is only raised here, never cleared.
            If incrementProgress = onePercentValue Then
                incrementProgressValue = True
                incrementProgress = 0
            End If
            incrementProgress = incrementProgress + 1
        Next
    End Sub

    ''' <summary>
    ''' Loads selectedPath\fileReference\PropertyData.xml into a DataSet, copies its tables into one
    ''' TheProperty object and saves it. Method "New" adds the property; any other value, such as
    ''' "Overwrite", takes the update path. Nothing is caught here: ImportProperties discards any
    ''' exception, and importPropertyCount then stays unchanged.
    ''' </summary>
    Private Sub CreateProperty(ByVal fileReference As String, ByVal Method As String)
        Dim IPxmlds As New DataSet
        Dim xmlSettings As New System.Xml.XmlReaderSettings()
        ' DTDs in the file are ignored, and with no resolver no external references are fetched
        ' while reading.
        xmlSettings.DtdProcessing = System.Xml.DtdProcessing.Ignore
        xmlSettings.XmlResolver = Nothing
        Using xmlReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(selectedPath & "\" & fileReference & "\PropertyData.xml", xmlSettings)
            ' ReadXml builds one DataTable per repeated element, named after it, and the Select
            ' below dispatches on those names. Values come out of the rows as Object and are
            ' assigned directly to each target property.
            IPxmlds.ReadXml(xmlReader)
        End Using
        Dim theProperty As New BELMETEC.CALMEVIO.BELMETEC.TheProperty
        Dim theTable As DataTable
        Dim theSqShape As BELMETEC.CALMEVIO.BELMETEC.SquareShape
        Dim theSqRow As DataRow
        Dim theL As BELMETEC.CALMEVIO.BELMETEC.LShape
        Dim theLRow As DataRow
        Dim theT As BELMETEC.CALMEVIO.BELMETEC.TShape
        Dim theTRow As DataRow
        Dim theU As BELMETEC.CALMEVIO.BELMETEC.UShape
        Dim theURow As DataRow
        ' A table with a name not listed below is ignored, and a table missing from the file
        ' leaves that part of theProperty untouched since it was created. The single-record tables
        ' read only Rows(0), so extra rows are ignored and an empty table throws. The shape tables
        ' add one object per row.
        For Each theTable In IPxmlds.Tables
            With theProperty
                Select Case theTable.TableName
                    Case "tblProperty"
                        ' Some targets read columns with other names: DateOfModification comes
                        ' from DateOfLastModification, ThePropertyAddressID from PropertyAddressID
                        ' and CommunityNameID from CommunityID.
                        .ThePropertyID = theTable.Rows(0).Item("PropertyID")
                        .DateOfModification = theTable.Rows(0).Item("DateOfLastModification")
                        .Datum = theTable.Rows(0).Item("Datum")
                        .FloorElevation = theTable.Rows(0).Item("FloorElevation")
                        .IsOverwritable = theTable.Rows(0).Item("IsOverWritable")
                        .Latitude = theTable.Rows(0).Item("Latitude")
                        .Longitude = theTable.Rows(0).Item("Longitude")
                        .LotNumber = theTable.Rows(0).Item("LotNumber")
                        .OriginalDataBaseID = theTable.Rows(0).Item("OriginalDataBaseID")
                        .ParcelNumber = theTable.Rows(0).Item("ParcelNumber")
                        .QualityID = theTable.Rows(0).Item("QualityID")
                        .ResidenceInformation = theTable.Rows(0).Item("ResidenceInformation")
                        .ResidenceTypeID = theTable.Rows(0).Item("ResidenceTypeID")
                        .StoriesID = theTable.Rows(0).Item("StoriesID")
                        .StructureType = theTable.Rows(0).Item("StructureType")
                        .StructureUseID = theTable.Rows(0).Item("StructureUseID")
                        .Subdivision = theTable.Rows(0).Item("Subdivision")
                        .YearOfConstruction = theTable.Rows(0).Item("YearOfConstruction")
                    ' The address, owner address, NFIP and adjustment tables each fill a
                    ' sub-object of theProperty reached through a nested With, always from the
                    ' first row only.
                    Case "tblPropertyAddress"
                        With .ThePropertyAddress
                            .AddressLine1 = theTable.Rows(0).Item("AddressLine1")
                            .AddressLine2 = theTable.Rows(0).Item("AddressLine2")
                            .AddressPhone = theTable.Rows(0).Item("AddressPhone")
                            .CellPhone = theTable.Rows(0).Item("CellPhone")
                            .City = theTable.Rows(0).Item("City")
                            .CountyID = theTable.Rows(0).Item("CountyID")
                            .FirstName = theTable.Rows(0).Item("FirstName")
                            .LastName = theTable.Rows(0).Item("LastName")
                            .StateID = theTable.Rows(0).Item("StateID")
                            .StreetSuffixID = theTable.Rows(0).Item("StreetSuffixID")
                            .ThePropertyAddressID = theTable.Rows(0).Item("PropertyAddressID")
                            .ThePropertyID = theTable.Rows(0).Item("PropertyID")
                            .Zip = theTable.Rows(0).Item("Zip")
                        End With
                    Case "tblOwnerAddress"
                        With .OwnerAddress
                            .AddressLine1 = theTable.Rows(0).Item("AddressLine1")
                            .AddressLine2 = theTable.Rows(0).Item("AddressLine2")
                            .AddressPhone = theTable.Rows(0).Item("AddressPhone")
                            .CareOf = theTable.Rows(0).Item("CareOf")
                            .City = theTable.Rows(0).Item("City")
                            .CountyID = theTable.Rows(0).Item("CountyID")
                            .FirstName = theTable.Rows(0).Item("FirstName")
                            .LastName = theTable.Rows(0).Item("LastName")
                            .SameChecked = theTable.Rows(0).Item("SameChecked")
                            .StateID = theTable.Rows(0).Item("StateID")
                            .StreetSuffixID = theTable.Rows(0).Item("StreetSuffixID")
                            .OwnerAddressID = theTable.Rows(0).Item("OwnerAddressID")
                            .ThePropertyID = theTable.Rows(0).Item("PropertyID")
                            .Zip = theTable.Rows(0).Item("Zip")
                            .SameChecked = theTable.Rows(0).Item("SameChecked")
                        End With
                    Case "tblNFIPInfo"
                        With .NFIPInfo
                            .BaseFloodElevation = theTable.Rows(0).Item("BaseFloodElevation")
                            .CommunityName = theTable.Rows(0).Item("CommunityName")
                            .CommunityNameID = theTable.Rows(0).Item("CommunityID")
                            .FirmPanelDate = theTable.Rows(0).Item("FirmPanelDate")
                            .FirmPanelNumber = theTable.Rows(0).Item("FirmPanelNumber")
                            .FirmZoneID = theTable.Rows(0).Item("FirmZoneID")
                            .FloodWayID = theTable.Rows(0).Item("FloodWayID")
                            .NFIPInfoID = theTable.Rows(0).Item("NFIPInfoID")
                            .PropertyID = theTable.Rows(0).Item("PropertyID")
                            .Suffix = theTable.Rows(0).Item("Suffix")
                        End With
                    Case "tblAdjustments"
                        With .TheAdjustments
                            .AdjustmentsID = theTable.Rows(0).Item("AdjustmentsID")
                            .ConveyanceID = theTable.Rows(0).Item("ConveyanceID")
                            .ExteriorFinishID = theTable.Rows(0).Item("ExteriorFinishID")
                            .FoundationID = theTable.Rows(0).Item("FoundationID")
                            .HVACID = theTable.Rows(0).Item("HVACID")
                            .PropertyID = theTable.Rows(0).Item("PropertyID")
                            .RoofingID = theTable.Rows(0).Item("RoofingID")
                            .SprinklerID = theTable.Rows(0).Item("SprinklerID")
                            .StoryID = theTable.Rows(0).Item("StoryID")
                            .SuperstructureID = theTable.Rows(0).Item("SuperstructureID")
                        End With
                    ' Only the total and IDs are set here. The four shape tables below add into
                    ' the same TheSquareFoot object, and these sets touch separate members, so the
                    ' order in which the tables arrive does not matter.
                    Case "tblSquareFoot_Property"
                        With .TheSquareFoot
                            .PropertyID = theTable.Rows(0).Item("PropertyID")
                            .SquareFootID = theTable.Rows(0).Item("SquareFootID")
                            .TotalSquareFoot = theTable.Rows(0).Item("TotalSquareFoot")
                        End With
                    Case "tblSquareShape_Property"
                        With .TheSquareFoot
                            ' Each row becomes a new SquareShape appended to SquareShapes. The L,
                            ' T and U shape tables follow the same pattern with their lettered
                            ' sides A to D.
                            For Each theSqRow In theTable.Rows
                                theSqShape = New BELMETEC.CALMEVIO.BELMETEC.SquareShape
                                theSqShape.Description = theSqRow.Item("Description")
                                theSqShape.Length = theSqRow.Item("Length")
                                theSqShape.SquareFootID = theSqRow.Item("SquareFootID")
                                theSqShape.SquareShapeID = theSqRow.Item("SquareShapeID")
                                theSqShape.Stories = theSqRow.Item("Stories")
                                theSqShape.Width = theSqRow.Item("Width")
                                .SquareShapes.add(theSqShape)
                            Next
                        End With
                    Case "tblLShape_Property"
                        With .TheSquareFoot
                            For Each theLRow In theTable.Rows
                                theL = New BELMETEC.CALMEVIO.BELMETEC.LShape
                                theL.DescriptionA = theLRow.Item("DescriptionA")
                                theL.DescriptionB = theLRow.Item("DescriptionB")
                                theL.LengthA = theLRow.Item("LengthA")
                                theL.LengthB = theLRow.Item("LengthB")
                                theL.SquareFootID = theLRow.Item("SquareFootID")
                                theL.LShapeID = theLRow.Item("LShapeID")
                                theL.StoriesA = theLRow.Item("StoriesA")
                                theL.StoriesB = theLRow.Item("StoriesB")
                                theL.WidthA = theLRow.Item("WidthA")
                                theL.WidthB = theLRow.Item("WidthB")
                                .LShapes.add(theL)
                            Next
                        End With
                    Case "tblTShape_Property"
                        With .TheSquareFoot
                            For Each theTRow In theTable.Rows
                                theT = New BELMETEC.CALMEVIO.BELMETEC.TShape
                                theT.DescriptionA = theTRow.Item("DescriptionA")
                                theT.DescriptionB = theTRow.Item("DescriptionB")
                                theT.DescriptionC = theTRow.Item("DescriptionC")
                                theT.LengthA = theTRow.Item("LengthA")
                                theT.LengthB = theTRow.Item("LengthB")
                                theT.LengthC = theTRow.Item("LengthC")
                                theT.LengthD = theTRow.Item("LengthD")
                                theT.SquareFootID = theTRow.Item("SquareFootID")
                                theT.TShapeID = theTRow.Item("TShapeID")
                                theT.StoriesA = theTRow.Item("StoriesA")
                                theT.StoriesB = theTRow.Item("StoriesB")
                                theT.StoriesC = theTRow.Item("StoriesC")
                                theT.WidthA = theTRow.Item("WidthA")
                                theT.WidthB = theTRow.Item("WidthB")
                                theT.WidthC = theTRow.Item("WidthC")
                                theT.WidthD = theTRow.Item("WidthD")
                                .TShapes.add(theT)
                            Next
                        End With
                    Case "tblUShape_Property"
                        With .TheSquareFoot
                            For Each theURow In theTable.Rows
                                theU = New BELMETEC.CALMEVIO.BELMETEC.UShape
                                theU.DescriptionA = theURow.Item("DescriptionA")
                                theU.DescriptionB = theURow.Item("DescriptionB")
                                theU.DescriptionC = theURow.Item("DescriptionC")
                                theU.LengthA = theURow.Item("LengthA")
                                theU.LengthB = theURow.Item("LengthB")
                                theU.LengthC = theURow.Item("LengthC")
                                theU.LengthD = theURow.Item("LengthD")
                                theU.SquareFootID = theURow.Item("SquareFootID")
                                theU.UShapeID = theURow.Item("UShapeID")
                                theU.StoriesA = theURow.Item("StoriesA")
                                theU.StoriesB = theURow.Item("StoriesB")
                                theU.StoriesC = theURow.Item("StoriesC")
                                theU.WidthA = theURow.Item("WidthA")
                                theU.WidthB = theURow.Item("WidthB")
                                theU.WidthC = theURow.Item("WidthC")
                                theU.WidthD = theURow.Item("WidthD")
                                ' U shapes also carry an inner section, read from the
                                ' InnerTriLength, InnerTriStories and InnerTriWidth columns into
                                ' the Inner properties.
                                theU.InnerLength = theURow.Item("InnerTriLength")
                                theU.InnerStories = theURow.Item("InnerTriStories")
                                theU.InnerWidth = theURow.Item("InnerTriWidth")
                                .UShapes.add(theU)
                            Next
                        End With
                End Select
            End With
        Next
        ' Only the exact string "New" takes the add path. It adds the base record, then calls
        ' UpdateProperty, and then adds the square-foot data keyed by theProperty.ThePropertyID,
        ' so tblProperty must have supplied that ID.
        If Method = "New" Then
            BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.AddProperty(theProperty)
            BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateProperty(theProperty, Nothing)
            BELMETEC.CALMEVIO.BELMETEC.SquareFoot.AddSquareFootForProperty(theProperty.TheSquareFoot, theProperty.ThePropertyID, "Property")
        Else
            ' The overwrite path calls the update methods for both the full property and its
            ' square-foot data instead of the add methods.
            BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateFullProperty(theProperty, Nothing)
            BELMETEC.CALMEVIO.BELMETEC.SquareFootDB.UpdateSquareFoot(theProperty.TheSquareFoot, "Property")
        End If
        ' This line is reached only when every step above completed without an exception, so the
        ' count covers finished imports and overwrites only.
        importPropertyCount = importPropertyCount + 1
    End Sub

    ''' <summary>
    ''' Decides whether an incoming custom field should be written and records the choice in CFHash
    ''' under its CustomFieldID. A field not found locally is marked "Add" and returns True. A field
    ''' that originated in the current database returns False. Otherwise the field returns False if
    ''' the incoming copy is older and is marked "Update" if it is the same age or newer. Callers
    ''' only get the Boolean; the add-or-update choice has to be read from CFHash.
    ''' </summary>
    Private Function CheckCustomField(ByVal theCF As BELMETEC.CALMEVIO.BELMETEC.CustomField) As Boolean
        Dim tempCF As New BELMETEC.CALMEVIO.BELMETEC.CustomField
        ' If GetCustomField returned Nothing itself, the next line would throw, because absence is
        ' detected through the returned object's CustomFieldID.
        tempCF = BELMETEC.CALMEVIO.BELMETEC.CustomFieldDB.GetCustomField(theCF.CustomFieldID)
        If tempCF.CustomFieldID Is Nothing Then
            CFHash.Add(theCF.CustomFieldID, "Add")
            Return True
        Else
            ' The incoming field's OriginalDatabaseID is compared with
            ' frmMDIParent.theDataBase.DataBaseID; when they match, the incoming copy is skipped
            ' regardless of dates.
            If theCF.OriginalDatabaseID = frmMDIParent.theDataBase.DataBaseID Then
                Return False
            Else
                ' The comparison is strict, so equal modification dates fall through to "Update".
                ' An incoming and a local date that are the same moment still overwrite.
                If theCF.DateOfLastMod < tempCF.DateOfLastMod Then
                    Return False
                Else
                    CFHash.Add(theCF.CustomFieldID, "Update")
                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds an empty data set with a Properties table and an Assessments table, linked parent to
    ''' child by property ID. The flag and choice columns are Boolean; every other column, dates
    ''' included, is String, so those dates sort and compare as text. Captions give display text for
    ''' some columns.
    ''' </summary>
    Private Function CreateSummaryDataSet() As DataSet 'Property Summary Table
        Dim DataSetSummary As New DataSet()
        Dim TablePropertyFiltered, TableAssment As DataTable
        Dim APropertyID As DataColumn
        Dim AllowImportProp As DataColumn
        Dim RecordDateExistingAss As DataColumn
        Dim ShowAssessmentOverwrite As DataColumn
        Dim OverwriteAssessment As DataColumn
        Dim StreetAddress As DataColumn
        Dim colPropertyID As DataColumn
        Dim colPropertyImport As DataColumn
        Dim colPropertyReference As DataColumn
        Dim colAssessImport As DataColumn
        Dim colDateOfDamageAssess As DataColumn
        Dim colCauseOfDamageAssess As DataColumn
        Dim colDateOfAssessment As DataColumn
        Dim colPercentDamaged As DataColumn
        Dim colAssessReference As DataColumn
        Dim colInspector As DataColumn
        Dim colAssessmentID As DataColumn
        Dim colDateOfModification As DataColumn
        Dim colDateOfModificationAss As DataColumn
        Dim colOverwriteProp As DataColumn
        'Filtered PropertySummary
        TablePropertyFiltered = New DataTable
        TablePropertyFiltered.TableName = "Properties"
        ' Columns are added in the order they are created here, and that order sets their ordinal
        ' positions in the table.
        colPropertyID = New DataColumn()
        colPropertyID.DataType = System.Type.GetType("System.String")
        colPropertyID.ColumnName = "PropertyID"
        TablePropertyFiltered.Columns.Add(colPropertyID)
        colPropertyImport = New DataColumn()
        colPropertyImport.DataType = System.Type.GetType("System.Boolean")
        colPropertyImport.ColumnName = "Import Property"
        TablePropertyFiltered.Columns.Add(colPropertyImport)
        StreetAddress = New DataColumn()
        StreetAddress.DataType = System.Type.GetType("System.String")
        StreetAddress.ColumnName = "StreetAddress"
        TablePropertyFiltered.Columns.Add(StreetAddress)
        colPropertyReference = New DataColumn()
        colPropertyReference.DataType = System.Type.GetType("System.String")
        colPropertyReference.ColumnName = "FileReference"
        TablePropertyFiltered.Columns.Add(colPropertyReference)
        AllowImportProp = New DataColumn()
        AllowImportProp.DataType = System.Type.GetType("System.Boolean")
        AllowImportProp.ColumnName = "AllowImportProp"
        TablePropertyFiltered.Columns.Add(AllowImportProp)
        RecordDateExistingAss = New DataColumn()
        RecordDateExistingAss.DataType = System.Type.GetType("System.String")
        RecordDateExistingAss.ColumnName = "RecordDateExisting"
        RecordDateExistingAss.Caption() = "Date of Last Modification for existing record"
        TablePropertyFiltered.Columns.Add(RecordDateExistingAss)
        colDateOfModification = New DataColumn()
        colDateOfModification.DataType = System.Type.GetType("System.String")
        colDateOfModification.ColumnName = "DateOfLastModification"
        colDateOfModification.Caption() = "Date of Last Modification for incoming record"
        TablePropertyFiltered.Columns.Add(colDateOfModification)
        ' This variable is named for assessments, but the column it creates belongs to Properties
        ' and is named "ShowOverwriteProp".
        ShowAssessmentOverwrite = New DataColumn()
        ShowAssessmentOverwrite.DataType = System.Type.GetType("System.Boolean")
        ShowAssessmentOverwrite.ColumnName = "ShowOverwriteProp"
        TablePropertyFiltered.Columns.Add(ShowAssessmentOverwrite)
        colOverwriteProp = New DataColumn()
        colOverwriteProp.DataType = System.Type.GetType("System.Boolean")
        colOverwriteProp.ColumnName = "OverwriteProp"
        colOverwriteProp.Caption() = "Overwrite your existing record with incoming record"
        TablePropertyFiltered.Columns.Add(colOverwriteProp)

        'Assessment
        TableAssment = New DataTable
        ' Each assessment row carries APropertyID, which links it to its parent property, and
        ' FileReferenceA, its own file reference, beside the display columns.
        TableAssment.TableName = "Assessments"
        APropertyID = New DataColumn()
        APropertyID.DataType = System.Type.GetType("System.String")
        APropertyID.ColumnName = "APropertyID"
        TableAssment.Columns.Add(APropertyID)
        colAssessmentID = New DataColumn()
        colAssessmentID.DataType = System.Type.GetType("System.String")
        colAssessmentID.ColumnName = "AssessmentID"
        TableAssment.Columns.Add(colAssessmentID)
        colAssessImport = New DataColumn()
        colAssessImport.DataType = System.Type.GetType("System.Boolean")
        colAssessImport.ColumnName = "Import Assessment"
        TableAssment.Columns.Add(colAssessImport)
        colInspector = New DataColumn()
        colInspector.DataType = System.Type.GetType("System.String")
        colInspector.ColumnName = "Inspector"
        TableAssment.Columns.Add(colInspector)
        colDateOfDamageAssess = New DataColumn()
        colDateOfDamageAssess.DataType = System.Type.GetType("System.String")
        colDateOfDamageAssess.ColumnName = "DateOfDamage"
        colDateOfDamageAssess.Caption() = "Date Of Damage"
        TableAssment.Columns.Add(colDateOfDamageAssess)
        colCauseOfDamageAssess = New DataColumn()
        colCauseOfDamageAssess.DataType = System.Type.GetType("System.String")
        colCauseOfDamageAssess.ColumnName = "CauseOfDamage"
        colCauseOfDamageAssess.Caption() = "Cause of Damage"
        TableAssment.Columns.Add(colCauseOfDamageAssess)
        colDateOfAssessment = New DataColumn()
        colDateOfAssessment.DataType = System.Type.GetType("System.String")
        colDateOfAssessment.ColumnName = "DateOfAssessment"
        colDateOfAssessment.Caption() = "Date of Assessment"
        TableAssment.Columns.Add(colDateOfAssessment)
        colPercentDamaged = New DataColumn()
        colPercentDamaged.DataType = System.Type.GetType("System.String")
        colPercentDamaged.ColumnName = "PercentDamaged"
        colPercentDamaged.Caption() = "Percent Damaged"
        TableAssment.Columns.Add(colPercentDamaged)
        ' The variable is reused here, but a new DataColumn is assigned, because a DataColumn can
        ' belong to only one table.
        RecordDateExistingAss = New DataColumn()
        RecordDateExistingAss.DataType = System.Type.GetType("System.String")
        RecordDateExistingAss.ColumnName = "RecordDateExistingAss"
        RecordDateExistingAss.Caption() = "Date of Last Modification for existing record"
        TableAssment.Columns.Add(RecordDateExistingAss)
        colDateOfModificationAss = New DataColumn()
        colDateOfModificationAss.DataType = System.Type.GetType("System.String")
        ' Both tables have a DateOfLastModification column; this is allowed because column names
        ' only need to be unique within one table.
        colDateOfModificationAss.ColumnName = "DateOfLastModification"
        colDateOfModificationAss.Caption() = "Date of Last Modification for incoming record"
        TableAssment.Columns.Add(colDateOfModificationAss)
        colAssessReference = New DataColumn()
        colAssessReference.DataType = System.Type.GetType("System.String")
        colAssessReference.ColumnName = "FileReferenceA"
        TableAssment.Columns.Add(colAssessReference)

        ' A new column is created here for the same reason as above, this time named
        ' "ShowAssessmentOverwrite".
        ShowAssessmentOverwrite = New DataColumn()
        ShowAssessmentOverwrite.DataType = System.Type.GetType("System.Boolean")
        ShowAssessmentOverwrite.ColumnName = "ShowAssessmentOverwrite"
        TableAssment.Columns.Add(ShowAssessmentOverwrite)
        OverwriteAssessment = New DataColumn()
        OverwriteAssessment.DataType = System.Type.GetType("System.Boolean")
        OverwriteAssessment.ColumnName = "Overwrite Assessment"
        TableAssment.Columns.Add(OverwriteAssessment)

        ' Both tables must be in the DataSet before the relation is built, because the relation
        ' looks them up by name through DataSetSummary.Tables. Properties is added first, so it
        ' becomes Tables(0).
        DataSetSummary.Tables.Add(TablePropertyFiltered)
        DataSetSummary.Tables.Add(TableAssment)

        'new parent-child report definition
        Dim reportDefRelation As DataRelation = _
            New DataRelation("MyRelationName", DataSetSummary.Tables("Properties").Columns("PropertyID"), _
                             DataSetSummary.Tables("Assessments").Columns("APropertyID"))
        ' Adding the relation with default settings also creates constraints. PropertyID becomes
        ' unique in Properties, and each Assessments row's APropertyID must match an existing
        ' property or be null, so property rows have to be added before their assessments.
        DataSetSummary.Relations.Add(reportDefRelation)

        Return DataSetSummary
    End Function
#End Region


End Class
