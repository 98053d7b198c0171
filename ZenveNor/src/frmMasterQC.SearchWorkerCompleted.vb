' When the background search finishes, this handler either shows the results or reports that there
' are none. On success it binds theResult to the ugRecords grid and fills each lookup value list,
' but only while that list is still empty. It then attaches those lists as drop-down editors to
' fixed column positions in the grid's first band. If PropertyTableNotEmpty is false, it shows a
' modal "no records" message instead. Both paths close theProgressPopup and refresh the
' record-count label. addCustomFields adds one string column per custom field to the first table
' of theData.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports System.Environment
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmMasterQC
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The outcome is read from the form fields PropertyTableNotEmpty and theResult, which are set
    ''' outside this method. Neither e.Result nor e.Error is read, so an exception raised in the
    ''' worker does not reach this handler through e.
    ''' </summary>
    Private Sub bcgWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        ' This flag delays the "no records" dialog until after the progress popup has closed and
        ' the count label has been updated.
        Dim noRecords As Boolean = False

        If PropertyTableNotEmpty = True Then
            Me.UltraPanel1.Visible = True
            Me.UltraPanel1.Enabled = True
            Me.UltraPanel2.Enabled = True
            ' The grid is bound first because the column configuration further down indexes into
            ' Bands(0).Columns, which takes its columns from the bound source's schema.
            Me.ugRecords.DataSource = theResult
            Me.ugRecords.DataBind()
            ' A single position counter is shared by every lookup loop below. Each loop resets it
            ' to 0 when it finishes. Without that reset, the next loop would start reading its
            ' collection at the previous collection's length.
            Dim lCount As Integer = 0
            ' Each of these New instances is replaced by the collection returned from the matching
            ' static getter below. Only the returned collections are read.
            Dim streetSuffixes As New StreetSuffixCollection
            Dim states As New StateCollection
            Dim residenceTypes As New ResidenceTypeCollection
            Dim foundations As New FoundationCollection
            Dim superstructures As New SuperStructureCollection
            Dim roofings As New RoofingCollection
            Dim exteriorFinishes As New ExteriorFinishCollection
            Dim HVACs As New HVACCollection
            Dim storys As New StoryCollection
            Dim storiess As New StoriesCollection
            Dim Sprinklers As New SprinklerCollection
            Dim conveyances As New ConveyanceCollection
            Dim qualities As New QualityCollection
            Dim damageTypes As New DamageTypeCollection
            Dim firmZones As New FirmZoneCollection
            Dim floodWayTypes As New FloodWayTypeCollection

            ' All sixteen lookup collections are fetched on every completion, even when the value
            ' lists they feed are already filled and will be skipped.
            streetSuffixes = StreetSuffix.getStreetSuffixes
            states = State.getStates
            residenceTypes = ResidenceType.getAllResidenceTypes
            foundations = Foundation.getAllFoundations
            superstructures = SuperStructure.getAllSuperStructures
            roofings = Roofing.getAllRoofings
            exteriorFinishes = ExteriorFinish.getAllExteriorFinishs
            HVACs = HVAC.getAllHVACs
            storys = Story.getAllStorys
            storiess = Stories.getStories
            Sprinklers = Sprinkler.getSprinklers
            conveyances = Conveyance.getConveyances
            qualities = Quality.getQualities
            damageTypes = DamageType.getDamageTypes
            firmZones = FirmZone.getAllFirmZones
            floodWayTypes = FloodWayType.getAllFloodWayTypes

            ' A value list lives on the form across searches, so it is filled only while its Count
            ' is 0. On a second search the list already holds items, the loop is skipped, and no
            ' duplicate entries appear.
            If Me.streetSuffixValueList.ValueListItems.Count = 0 Then

                ' The loop variable itself is not used. Each pass reads the item at position
                ' lCount, adding the ID as the data value and the text as the display text. With
                ' three suffixes, positions 0, 1 and 2 are added in order.
                For Each aStreetSuffix In streetSuffixes
                    Me.streetSuffixValueList.ValueListItems.Add(streetSuffixes.item(lCount).StreetSuffixID, streetSuffixes.item(lCount).StreetSuffix)
                    lCount = lCount + 1
                Next
                ' Reset so the state loop starts reading at position 0.
                lCount = 0
            End If
            If Me.stateValueList.ValueListItems.Count = 0 Then
                For Each aState In states
                    Me.stateValueList.ValueListItems.Add(states.item(lCount).StateID, states.item(lCount).State)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.resStructureTypeValueList.ValueListItems.Count = 0 Then
                For Each aResidenceType In residenceTypes
                    Me.resStructureTypeValueList.ValueListItems.Add(residenceTypes.item(lCount).ResidenceTypeID, residenceTypes.item(lCount).ResidenceType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.foundationValueList.ValueListItems.Count = 0 Then
                For Each aFoundation In foundations
                    Me.foundationValueList.ValueListItems.Add(foundations.item(lCount).FoundationID, foundations.item(lCount).FoundationType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If

            If Me.superstructureValueList.ValueListItems.Count = 0 Then
                For Each aSuperStructure In superstructures
                    Me.superstructureValueList.ValueListItems.Add(superstructures.item(lCount).SuperStructureID, superstructures.item(lCount).SuperStructureType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.roofCoveringValueList.ValueListItems.Count = 0 Then
                For Each aRoofing In roofings
                    Me.roofCoveringValueList.ValueListItems.Add(roofings.item(lCount).RoofingID, roofings.item(lCount).RoofingType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.exteriorFinishValueList.ValueListItems.Count = 0 Then
                For Each aExteriorFinish In exteriorFinishes
                    Me.exteriorFinishValueList.ValueListItems.Add(exteriorFinishes.item(lCount).ExteriorFinishID, exteriorFinishes.item(lCount).ExteriorFinishType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.heatingCoolingValueList.ValueListItems.Count = 0 Then
                For Each aHVAC In HVACs
                    Me.heatingCoolingValueList.ValueListItems.Add(HVACs.item(lCount).HVACID, HVACs.item(lCount).HVACType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            ' The residential stories list is filled from Story via StoryID and StoryType.
            If Me.numStoriesResValueList.ValueListItems.Count = 0 Then
                For Each aStory In storys
                    Me.numStoriesResValueList.ValueListItems.Add(storys.item(lCount).StoryID, storys.item(lCount).StoryType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            ' The non-residential stories list is filled from the separate Stories collection, via
            ' StoriesID and StoriesType.
            If Me.numStoriesNonResValueList.ValueListItems.Count = 0 Then
                For Each aStories In storiess
                    Me.numStoriesNonResValueList.ValueListItems.Add(storiess.item(lCount).StoriesID, storiess.item(lCount).StoriesType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.sprinklerValueList.ValueListItems.Count = 0 Then
                For Each aSprinkler In Sprinklers
                    Me.sprinklerValueList.ValueListItems.Add(Sprinklers.item(lCount).SprinklerID, Sprinklers.item(lCount).SprinklerType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.conveyanceValueList.ValueListItems.Count = 0 Then
                For Each aConveyance In conveyances
                    Me.conveyanceValueList.ValueListItems.Add(conveyances.item(lCount).ConveyanceID, conveyances.item(lCount).ConveyanceType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.qualityValueList.ValueListItems.Count = 0 Then
                For Each aQuality In qualities
                    Me.qualityValueList.ValueListItems.Add(qualities.item(lCount).QualityID, qualities.item(lCount).Quality)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.causeOfDamageValueList.ValueListItems.Count = 0 Then
                For Each aDamageType In damageTypes
                    Me.causeOfDamageValueList.ValueListItems.Add(damageTypes.item(lCount).DamageID, damageTypes.item(lCount).DamageType)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.firmZoneValueList.ValueListItems.Count = 0 Then
                For Each aFirmZone In firmZones
                    Me.firmZoneValueList.ValueListItems.Add(firmZones.item(lCount).FirmZoneID, firmZones.item(lCount).FirmZone)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If
            If Me.regFloodwayValueList.ValueListItems.Count = 0 Then
                For Each aFloodWayType In floodWayTypes
                    Me.regFloodwayValueList.ValueListItems.Add(floodWayTypes.item(lCount).FloodWayID, floodWayTypes.item(lCount).FloodWay)
                    lCount = lCount + 1
                Next
                lCount = 0
            End If

            ' The fixed lists below use string data values "0", "1", "2" and so on. Grid cells
            ' match against these strings, and "0" holds the placeholder entry.
            If Me.durationValueList.ValueListItems.Count = 0 Then
                durationValueList.ValueListItems.Add("0", "Select One")
                durationValueList.ValueListItems.Add("1", "Hours")
                durationValueList.ValueListItems.Add("2", "Days")
            End If
            ' There are 27 entries: "0" shows None, and "1" through "26" show the letters A to Z
            ' in order. For example, a cell holding "3" displays C.
            If Me.firmSuffixValueList.ValueListItems.Count = 0 Then
                firmSuffixValueList.ValueListItems.Add("0", "None")
                firmSuffixValueList.ValueListItems.Add("1", "A")
                firmSuffixValueList.ValueListItems.Add("2", "B")
                firmSuffixValueList.ValueListItems.Add("3", "C")
                firmSuffixValueList.ValueListItems.Add("4", "D")
                firmSuffixValueList.ValueListItems.Add("5", "E")
                firmSuffixValueList.ValueListItems.Add("6", "F")
                firmSuffixValueList.ValueListItems.Add("7", "G")
                firmSuffixValueList.ValueListItems.Add("8", "H")
                firmSuffixValueList.ValueListItems.Add("9", "I")
                firmSuffixValueList.ValueListItems.Add("10", "J")
                firmSuffixValueList.ValueListItems.Add("11", "K")
                firmSuffixValueList.ValueListItems.Add("12", "L")
                firmSuffixValueList.ValueListItems.Add("13", "M")
                firmSuffixValueList.ValueListItems.Add("14", "N")
                firmSuffixValueList.ValueListItems.Add("15", "O")
                firmSuffixValueList.ValueListItems.Add("16", "P")
                firmSuffixValueList.ValueListItems.Add("17", "Q")
                firmSuffixValueList.ValueListItems.Add("18", "R")
                firmSuffixValueList.ValueListItems.Add("19", "S")
                firmSuffixValueList.ValueListItems.Add("20", "T")
                firmSuffixValueList.ValueListItems.Add("21", "U")
                firmSuffixValueList.ValueListItems.Add("22", "V")
                firmSuffixValueList.ValueListItems.Add("23", "W")
                firmSuffixValueList.ValueListItems.Add("24", "X")
                firmSuffixValueList.ValueListItems.Add("25", "Y")
                firmSuffixValueList.ValueListItems.Add("26", "Z")
            End If
            If Me.depreciationDeterminationValueList.ValueListItems.Count = 0 Then
                depreciationDeterminationValueList.ValueListItems.Add("0", "Select One...")
                depreciationDeterminationValueList.ValueListItems.Add("1", "Based on age of structure")
                depreciationDeterminationValueList.ValueListItems.Add("2", "Other")
            End If

            ' Every column below is addressed by position, not by name. If the bound band has
            ' fewer columns than an index used here, that lookup throws. The empty catch then ends
            ' the rest of the setup silently, leaving the later columns without their editors.
            Try

                ' Columns 200 to 204 are hidden, so this line and everything after it needs at
                ' least 205 columns in the band.
                Me.ugRecords.DisplayLayout.Bands(0).Columns(200).Hidden = True
                Me.ugRecords.DisplayLayout.Bands(0).Columns(201).Hidden = True
                Me.ugRecords.DisplayLayout.Bands(0).Columns(202).Hidden = True
                Me.ugRecords.DisplayLayout.Bands(0).Columns(203).Hidden = True
                Me.ugRecords.DisplayLayout.Bands(0).Columns(204).Hidden = True

                ' One street-suffix list serves both columns 14 and 25. Likewise, one state list
                ' serves both columns 16 and 27.
                Me.ugRecords.DisplayLayout.Bands(0).Columns(14).ValueList = Me.streetSuffixValueList
                ' DropDownList lets the user pick only from the attached list, and the cell shows
                ' the display text for its stored value.
                Me.ugRecords.DisplayLayout.Bands(0).Columns(14).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(25).ValueList = Me.streetSuffixValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(25).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(16).ValueList = Me.stateValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(16).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(27).ValueList = Me.stateValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(27).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(32).ValueList = Me.resStructureTypeValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(32).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(33).ValueList = Me.foundationValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(33).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(34).ValueList = Me.superstructureValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(34).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(35).ValueList = Me.roofCoveringValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(35).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(36).ValueList = Me.exteriorFinishValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(36).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(37).ValueList = Me.heatingCoolingValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(37).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(38).ValueList = Me.numStoriesResValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(38).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(39).ValueList = Me.numStoriesNonResValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(39).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(41).ValueList = Me.sprinklerValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(41).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(42).ValueList = Me.conveyanceValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(42).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(44).ValueList = Me.qualityValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(44).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(46).ValueList = Me.causeOfDamageValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(46).Style = ColumnStyle.DropDownList
                ' Column 49 uses the fixed duration list (Hours or Days) built above, not one
                ' loaded from a collection.
                Me.ugRecords.DisplayLayout.Bands(0).Columns(49).ValueList = Me.durationValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(49).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(57).ValueList = Me.firmSuffixValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(57).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(59).ValueList = Me.firmZoneValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(59).Style = ColumnStyle.DropDownList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(61).ValueList = Me.regFloodwayValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(61).Style = ColumnStyle.DropDownList

                ' Columns 47, 54, 58 and 122 get date editors rather than value lists.
                Me.ugRecords.DisplayLayout.Bands(0).Columns(47).Style = ColumnStyle.Date
                Me.ugRecords.DisplayLayout.Bands(0).Columns(54).Style = ColumnStyle.Date
                Me.ugRecords.DisplayLayout.Bands(0).Columns(58).Style = ColumnStyle.Date
                Me.ugRecords.DisplayLayout.Bands(0).Columns(122).Style = ColumnStyle.Date
                ' The depreciation determination list goes on column 123, beyond the run of lookup
                ' columns above.
                Me.ugRecords.DisplayLayout.Bands(0).Columns(123).ValueList = Me.depreciationDeterminationValueList
                Me.ugRecords.DisplayLayout.Bands(0).Columns(123).Style = ColumnStyle.DropDownList
            Catch ex As Exception

            End Try


        Else
            ' The grid is not rebound on this path, so it keeps whatever it displayed before.
            noRecords = True
        End If
        ' The popup is closed on both paths, before the modal message below, so that the dialog
        ' does not open while the popup is still showing.
        theProgressPopup.Close()

        ' The count is taken from the grid after binding. On the no-records path it reflects
        ' whatever rows the grid already held.
        Me.lblRecordCount.Text = "Total Displayed Records: " & CStr(Me.ugRecords.Rows.Count)

        If noRecords = True Then
            ' The variable is typed as Object, so BannerText, theMessage and ShowDialog are
            ' late-bound and resolved at run time.
            Dim message As Object = New frmMessage
            message.BannerText = "Bulk Editor"
            message.theMessage = "Currently, no records to edit."
            message.ShowDialog()
            ' ShowDialog blocks until the message closes, and the panels are re-enabled only after
            ' that. UltraPanel1's visibility is not changed on this path.
            Me.UltraPanel1.Enabled = True
            Me.UltraPanel2.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Each custom field defined in CustomField becomes an extra text column in the first table of
    ''' theData, named after the field's text.
    ''' </summary>
    Private Sub addCustomFields()
        Dim customFields As New CustomFieldCollection
        ' The collection from New is replaced by the one returned from getAllCustomFields, and
        ' only that returned collection is iterated.
        customFields = CustomField.getAllCustomFields
        For Each aCustomField As CustomField In customFields
            Try
                Dim catCol As New DataColumn
                ' Every custom column is typed as String, whatever kind of data the field holds.
                catCol.DataType = System.Type.GetType("System.String")
                ' DataColumnCollection.Add throws when a column of the same name already exists.
                ' That makes repeated calls, or two fields with the same name, fall into the empty
                ' catch, and the existing column is kept.
                catCol.ColumnName = aCustomField.CustomField
                ' Tables(0) must already exist. If it does not, every iteration throws and is
                ' swallowed by the catch, so no columns are added.
                Me.theData.Tables(0).Columns.Add(catCol)
            Catch ex As Exception

            End Try
        Next
    End Sub

End Class
