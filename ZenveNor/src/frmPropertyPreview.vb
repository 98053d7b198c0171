''' <summary>
''' Shows one property record read-only, looked up by the PropertyID the caller sets before showing
''' the form, and starts a new assessment for it. Load copies the property, its address and its
''' flood data into text boxes one field at a time. It then gives the form a Name built from a new
''' GUID and the address, reloads the parent's status bar, optionally loads possible matches, and
''' draws the custom-field boxes. The assessment button picks the residential or non-residential
''' entry form from the structure type text, asking the user and saving the answer when the text is
''' neither. LoadCustomFieldPanel draws the custom-field boxes both on load and after a field is
''' removed.
''' </summary>
Public Class frmPropertyPreview

    ''' <summary>
    ''' Must be set before the form is shown; if it is still Nothing when Load runs, the form closes
    ''' itself at once.
    ''' </summary>
    Public PropertyID As String
    ''' <summary>
    ''' New GUID text made on each load and embedded in the form's Name, so two previews of the same
    ''' address still get different names.
    ''' </summary>
    Dim guidForToolStrip As String
    ''' <summary>
    ''' Replaced with a fresh dialog each time the structure-type prompt is shown, because the
    ''' previous one is closed and disposed after its answer is read.
    ''' </summary>
    Dim theConfirm As New frmConfirmString

    ''' <summary>
    ''' Reloads the parent's status bar after this preview is disposed, as Load does once it has
    ''' named the form.
    ''' </summary>
    Private Sub frmPropertyPreview_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMDIParent.loadStatusBar()
    End Sub

    Private Sub frmPropertyPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not PropertyID Is Nothing Then
            'Make sure we can get a property
            Dim theProperty As New BELMETEC.CALMEVIO.BELMETEC.TheProperty
            Dim tempText As String
            ' Each field below is copied inside its own Try, so a failing read (for example when
            ' the address or flood data is Nothing) leaves just that box unchanged while the rest
            ' still fill.
            theProperty = BELMETEC.CALMEVIO.BELMETEC.TheProperty.getTheProperty(PropertyID)

            Try
                tbAddressLine1.Text = theProperty.ThePropertyAddress.AddressLine1
            Catch ex As Exception

            End Try
            Try
                tbAddressLine2.Text = theProperty.ThePropertyAddress.AddressLine2
            Catch ex As Exception

            End Try
            Try
                tbBFE.Text = theProperty.NFIPInfo.BaseFloodElevation
            Catch ex As Exception

            End Try
            Try
                tbCity.Text = theProperty.ThePropertyAddress.City
            Catch ex As Exception

            End Try
            Try
                tbCommunityID.Text = theProperty.NFIPInfo.CommunityNameID
            Catch ex As Exception
            End Try
            Try
                tbCommunityName.Text = theProperty.NFIPInfo.CommunityName
            Catch ex As Exception

            End Try
            Try
                tbFirmPanelNumber.Text = theProperty.NFIPInfo.FirmPanelNumber
            Catch ex As Exception

            End Try
            Try
                tbFirstName.Text = theProperty.ThePropertyAddress.FirstName
            Catch ex As Exception

            End Try
            Try
                tbLastName.Text = theProperty.ThePropertyAddress.LastName
            Catch ex As Exception

            End Try
            Try
                tbPhoneNumber.Text = theProperty.ThePropertyAddress.AddressPhone
            Catch ex As Exception

            End Try
            Try
                tbZipCode.Text = theProperty.ThePropertyAddress.Zip
            Catch ex As Exception

            End Try
            Try
                tbStructureType.Text = theProperty.StructureType
            Catch ex As Exception

            End Try
            Try
                tbFloorElevation.Text = theProperty.FloorElevation
            Catch ex As Exception

            End Try
            Try
                tbLatitude.Text = theProperty.Latitude
            Catch ex As Exception

            End Try
            Try
                tbLongitude.Text = theProperty.Longitude
            Catch ex As Exception

            End Try
            Try
                tbParcel.Text = theProperty.ParcelNumber
            Catch ex As Exception

            End Try
            Try
                tbLot.Text = theProperty.LotNumber
            Catch ex As Exception

            End Try
            Try
                tbYear.Text = theProperty.YearOfConstruction
            Catch ex As Exception

            End Try
            Try
                tbSubdivision.Text = theProperty.Subdivision
            Catch ex As Exception

            End Try

            Try
                ' The address stores only IDs for street suffix, county and state, so each display
                ' text is fetched by ID; a failed lookup leaves its box as it was.
                tbStreetSuffix.Text = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(theProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix
            Catch ex As Exception

            End Try
            Try
                tbCounty.Text = BELMETEC.CALMEVIO.BELMETEC.County.getCounty(theProperty.ThePropertyAddress.CountyID).County
            Catch ex As Exception

            End Try
            Try
                tbState.Text = BELMETEC.CALMEVIO.BELMETEC.State.getState(theProperty.ThePropertyAddress.StateID).State
            Catch ex As Exception

            End Try
            Try
                tbSuffix.Text = theProperty.NFIPInfo.Suffix
            Catch ex As Exception
            End Try

            Try
                ' Firm zone text is likewise looked up from the stored zone ID.
                tbFirmZone.Text = BELMETEC.CALMEVIO.BELMETEC.FirmZoneDB.getFirmZone(theProperty.NFIPInfo.FirmZoneID).FirmZone
            Catch ex As Exception

            End Try

            Try
                tbDateOfFirmPanel.Text = theProperty.NFIPInfo.FirmPanelDate
            Catch ex As Exception

            End Try

            Try
                ' Defaults to "Not Entered" for any FloodWayID other than 1, 2 or 3, so an ID of 0
                ' shows "Not Entered". If reading the ID throws, the assignment below is skipped
                ' and the box keeps its old text.
                tempText = "Not Entered"
                Select Case theProperty.NFIPInfo.FloodWayID
                    Case 1
                        tempText = "Yes"
                    Case 2
                        tempText = "No"
                    Case 3
                        tempText = "Possible"
                End Select
                tbRegFloodWay.Text = tempText
            Catch ex As Exception

            End Try
            Try
                tbSquareFoot.Text = theProperty.TheSquareFoot.TotalSquareFoot
            Catch ex As Exception
                ' Unlike the other boxes, square footage shows 0 rather than staying blank when it
                ' cannot be read.
                tbSquareFoot.Text = 0
            End Try

            ' Built from the box text just filled, so it matches what is displayed. With "12
            ' Main", an empty second line and "St" it gives "12 Main  St"; with all three blank it
            ' is two spaces, trims to nothing and becomes "No Address Provided".
            Dim tempName As String = tbAddressLine1.Text & " " & tbAddressLine2.Text & " " & tbStreetSuffix.Text
            If tempName.Trim.Length < 1 Then
                tempName = "No Address Provided"
            End If
            guidForToolStrip = System.Guid.NewGuid().ToString
            ' The Name has three colon-separated parts: a fixed prefix, the GUID and the address
            ' text.
            Me.Name = "frmPropertyPreview:" & guidForToolStrip & ":" & tempName
            frmMDIParent.loadStatusBar()

            ' The matches control is handed the loaded property and then told to load; when
            ' matching is off on the parent, it is hidden instead.
            If frmMDIParent.AddressMatching Then
                UcPossibleMatches1.IncomingProperty = theProperty
                UcPossibleMatches1.LoadData()
            Else
                UcPossibleMatches1.Visible = False
            End If

            ' Custom fields are fetched again by PropertyID rather than from theProperty.
            LoadCustomFieldPanel()
        Else
            ' Closing from inside Load is the only outcome when no PropertyID was given.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Routes on the exact text of the structure type box. "Residential" and "NonResidential" open
    ''' the matching form straight away; any other text, including a box left empty when the read
    ''' failed, asks the user first. The new form receives the property ID, the parent's lat/long
    ''' check setting and database ID, becomes an MDI child of the parent, is shown, and this
    ''' preview closes.
    ''' </summary>
    Private Sub btNewAssesment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNewAssesment.Click
        If tbStructureType.Text = "Residential" Then
            Dim f As New frmNewResidential
            f.PropertyID = PropertyID
            f.CheckLatLong = frmMDIParent.checkLatLong
            f.DataBaseID = frmMDIParent.theDataBase.DataBaseID
            f.MdiParent = frmMDIParent
            Me.Cursor = Cursors.WaitCursor
            f.Show()
            Me.Close()
            Me.Cursor = Cursors.Default
        ElseIf tbStructureType.Text = "NonResidential" Then
            Dim f As New frmNewCommercial
            f.PropertyID = PropertyID
            f.CheckLatLong = frmMDIParent.checkLatLong
            f.DataBaseID = frmMDIParent.theDataBase.DataBaseID
            f.MdiParent = frmMDIParent
            Me.Cursor = Cursors.WaitCursor
            f.Show()
            Me.Close()
            Me.Cursor = Cursors.Default
        Else
            ' The answer is read after ShowDialog returns and before the dialog is disposed.
            theConfirm = New frmConfirmString
            theConfirm.BannerText = "Select Structure Type"
            theConfirm.theMessage = "Please indicate the type of structure this assessment is for by clicking on the appropiate button."
            theConfirm.bt1Text = "Residential"
            theConfirm.bt2Text = "Non Residential"
            theConfirm.btNullText = "Cancel Operation"
            theConfirm.ShowDialog()
            Dim result As String = theConfirm.theResult
            theConfirm.Close()
            theConfirm.Dispose()

            ' "True" means the first button (Residential) and "False" the second; any other
            ' result, such as the cancel button, does nothing and the preview stays open.
            If result = "True" Then
                ' The type is stored before the form opens, so the record agrees with the form
                ' that was picked.
                BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.setStructureType(PropertyID, "Residential")
                Dim f As New frmNewResidential
                f.PropertyID = PropertyID
                f.CheckLatLong = frmMDIParent.checkLatLong
                f.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                f.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                f.Show()
                Me.Close()
                Me.Cursor = Cursors.Default
            ElseIf result = "False" Then
                ' Stored with the same spelling the check above compares against, so the next
                ' preview of this property opens the non-residential form without asking.
                BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.setStructureType(PropertyID, "NonResidential")
                Dim f As New frmNewCommercial
                f.PropertyID = PropertyID
                f.CheckLatLong = frmMDIParent.checkLatLong
                f.DataBaseID = frmMDIParent.theDataBase.DataBaseID
                f.MdiParent = frmMDIParent
                Me.Cursor = Cursors.WaitCursor
                f.Show()
                Me.Close()
                Me.Cursor = Cursors.Default
            End If

        End If
    End Sub

    ''' <summary>
    ''' Takes the field named by the Remove button's group box off the property and redraws the
    ''' panel; the box is hidden first because the redraw leaves the boxes alone when none is left.
    ''' </summary>
    Private Sub btCFRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCF1Remove.Click, btCF2Remove.Click, btCF3Remove.Click
        ' The full list must be read before the delete, which clears every field of the property;
        ' every field whose name differs from the group box caption is then added back. With
        ' fields A, B and C, removing B deletes all three and re-adds A and C. Every field sharing
        ' the removed name is dropped.
        Dim fields As BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldsForProperty(PropertyID)
        BELMETEC.CALMEVIO.BELMETEC.CustomField.DeleteCustomFieldForProperty(PropertyID)
        For Each CF As BELMETEC.CALMEVIO.BELMETEC.CustomField In fields
            If CF.CustomField <> CType(sender, Control).Parent.Text Then BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(CF, PropertyID)
        Next
        CType(sender, Control).Parent.Visible = False
        LoadCustomFieldPanel()
    End Sub

    ''' <summary>
    ''' Lays out the property's custom fields by count: one field uses only the middle box, two use
    ''' the outer boxes, and three fill all boxes in collection order. A count of 0 or above 3
    ''' matches no case and changes no box.
    ''' </summary>
    Private Sub LoadCustomFieldPanel(Optional ByVal workingCustomFields As BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection = Nothing)
        Dim thisCustomFieldCollection As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        thisCustomFieldCollection = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldsForProperty(PropertyID)

        Select Case thisCustomFieldCollection.Count

            Case 1
                'only visible is group box 2 and nothing hapens
                gbCF1.Visible = False
                gbCF3.Visible = False
                gbCF2.Visible = True

                'only visible is group box 2 and nothing hapens
                gbCF2.Text = thisCustomFieldCollection.item(0).CustomField
                tbCustomField2.Text = thisCustomFieldCollection.item(0).theValue
                'LabelValue
                If thisCustomFieldCollection.item(0).IsUnique Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If
                ' Finds the index of the first field whose name equals the caption; since the
                ' caption was just taken from item 0, the search stops at 0.
                Dim counter As Integer = 0

                For Each thisCF As BELMETEC.CALMEVIO.BELMETEC.CustomField In thisCustomFieldCollection
                    If thisCF.CustomField = gbCF2.Text Then
                        Exit For
                    End If
                    counter = counter + 1
                Next

                ' Default and unique fields get no Remove button, so only optional, non-unique
                ' fields can be removed from this panel.
                If thisCustomFieldCollection.item(counter).IsDefault Or thisCustomFieldCollection.item(counter).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If

            ' Item 0 goes to box 1 and item 1 to box 3, leaving the middle box hidden.
            Case 2
                'only visible are 1 and 3 nothing happens
                gbCF1.Visible = True
                gbCF3.Visible = True
                gbCF2.Visible = False
                'only visible are 1 and 3 nothing happens
                gbCF1.Text = thisCustomFieldCollection.item(0).CustomField
                tbCustomField1.Text = thisCustomFieldCollection.item(0).theValue
                gbCF1.Visible = True
                'LabelValue
                If thisCustomFieldCollection.item(0).IsUnique Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim counter As Integer = 0

                For Each thisCF As BELMETEC.CALMEVIO.BELMETEC.CustomField In thisCustomFieldCollection
                    If thisCF.CustomField = gbCF1.Text Then
                        Exit For
                    End If
                    counter = counter + 1
                Next

                If thisCustomFieldCollection.item(counter).IsDefault Or thisCustomFieldCollection.item(counter).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If

                'only visible are 1 and 3 nothing happens
                gbCF3.Text = thisCustomFieldCollection.item(1).CustomField
                tbCustomField3.Text = thisCustomFieldCollection.item(1).theValue
                gbCF3.Visible = True
                'LabelValue
                If thisCustomFieldCollection.item(1).IsUnique Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If
                ' The search stops at the first name match, so if both fields share a name,
                ' counter2 is 0 and the first field's flags decide whether box 3's Remove button
                ' shows.
                Dim counter2 As Integer = 0

                For Each thisCF As BELMETEC.CALMEVIO.BELMETEC.CustomField In thisCustomFieldCollection
                    If thisCF.CustomField = gbCF3.Text Then
                        Exit For
                    End If
                    counter2 = counter2 + 1
                Next

                ' Same rule as for box 1: default or unique hides the button.
                If thisCustomFieldCollection.item(counter2).IsDefault Or thisCustomFieldCollection.item(counter2).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If

            ' Each box is set visible here because an earlier draw with one or two fields may have
            ' hidden some of them.
            Case 3
                'puts values into each box
                gbCF1.Text = thisCustomFieldCollection.item(0).CustomField
                tbCustomField1.Text = thisCustomFieldCollection.item(0).theValue
                gbCF1.Visible = True
                'LabelValue
                If thisCustomFieldCollection.item(0).IsUnique Then
                    lbCustomField1.Visible = True
                    lbCustomField1.Text = "Unique for each property"
                Else
                    lbCustomField1.Visible = False
                    lbCustomField1.Text = ""
                End If
                Dim counter1 As Integer = 0

                For Each thisCF As BELMETEC.CALMEVIO.BELMETEC.CustomField In thisCustomFieldCollection
                    If thisCF.CustomField = gbCF1.Text Then
                        Exit For
                    End If
                    counter1 = counter1 + 1
                Next

                If thisCustomFieldCollection.item(counter1).IsDefault Or thisCustomFieldCollection.item(counter1).IsUnique Then
                    btCF1Remove.Visible = False
                Else
                    btCF1Remove.Visible = True
                End If

                gbCF2.Text = thisCustomFieldCollection.item(1).CustomField
                tbCustomField2.Text = thisCustomFieldCollection.item(1).theValue
                gbCF2.Visible = True
                'LabelValue
                If thisCustomFieldCollection.item(1).IsUnique Then
                    lbCustomField2.Visible = True
                    lbCustomField2.Text = "Unique for each property"
                Else
                    lbCustomField2.Visible = False
                    lbCustomField2.Text = ""
                End If

                ' Finds the index of box 2's field by name; with distinct names this is 1.
                Dim counter2 As Integer = 0

                For Each thisCF As BELMETEC.CALMEVIO.BELMETEC.CustomField In thisCustomFieldCollection
                    If thisCF.CustomField = gbCF2.Text Then
                        Exit For
                    End If
                    counter2 = counter2 + 1
                Next

                If thisCustomFieldCollection.item(counter2).IsDefault Or thisCustomFieldCollection.item(counter2).IsUnique Then
                    btCF2Remove.Visible = False
                Else
                    btCF2Remove.Visible = True
                End If


                gbCF3.Text = thisCustomFieldCollection.item(2).CustomField
                tbCustomField3.Text = thisCustomFieldCollection.item(2).theValue
                gbCF3.Visible = True
                'LabelValue
                If thisCustomFieldCollection.item(2).IsUnique Then
                    lbCustomField3.Visible = True
                    lbCustomField3.Text = "Unique for each property"
                Else
                    lbCustomField3.Visible = False
                    lbCustomField3.Text = ""
                End If

                ' With distinct names this search ends at 2; a name repeated earlier in the list
                ' yields the earlier index instead.
                Dim counter3 As Integer = 0

                For Each thisCF As BELMETEC.CALMEVIO.BELMETEC.CustomField In thisCustomFieldCollection
                    If thisCF.CustomField = gbCF3.Text Then
                        Exit For
                    End If
                    counter3 = counter3 + 1
                Next

                ' Box 3's Remove button follows the same default-or-unique rule as the other two
                ' boxes.
                If thisCustomFieldCollection.item(counter3).IsDefault Or thisCustomFieldCollection.item(counter3).IsUnique Then
                    btCF3Remove.Visible = False
                Else
                    btCF3Remove.Visible = True
                End If

        End Select
    End Sub
End Class
