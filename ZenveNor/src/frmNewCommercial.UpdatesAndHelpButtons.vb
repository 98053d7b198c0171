' Saves the commercial assessment's custom fields, refinements and damage items, and handles the
' form's other buttons and events. The save routines first delete the stored rows. They then read
' numbered controls, found by building names from a prefix, an index and a suffix and searching
' the whole control tree, so the designer names must keep that pattern. WorkCustomFields is shared
' state: the add and remove buttons and the three custom-field text boxes edit it, and
' UpdateCustomFields writes it out. SetCarryOver stores address and inspector values in
' frmMDIParent.CarryOverHash, and btnGetCarryOver_Click reads them back by the same keys. The help
' icons raise ShowHelp through openPDF with a document code and a page.
Imports BELMETEC

Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every existing custom-field row for the historic and current assessment and property is
    ''' deleted before any add. The add loop must stay second, or the new rows would be wiped. The
    ''' deletes run once even when WorkCustomFields is empty, so removing every field clears them.
    ''' </summary>
    Private Sub UpdateCustomFields()
        ' Clean up anything that may have been in the table
        If HistoricAssessment IsNot Nothing Then
            CALMEVIO.BELMETEC.CustomField.DeleteCustomFieldForAssessment(HistoricAssessment.AssessmentID)
        End If
        CALMEVIO.BELMETEC.CustomField.DeleteCustomFieldForAssessment(ThisAssessment.AssessmentID)
        If HistoricProperty IsNot Nothing Then
            CALMEVIO.BELMETEC.CustomField.DeleteCustomFieldForProperty(HistoricProperty.ThePropertyID)
        End If
        CALMEVIO.BELMETEC.CustomField.DeleteCustomFieldForProperty(ThisProperty.ThePropertyID)

        ' put the new set int the tables
        For Each cf As CALMEVIO.BELMETEC.CustomField In WorkCustomFields
            ' Each field is written twice with the same cf object, once for the current property
            ' and once for the current assessment; the historic IDs only ever receive deletes.
            CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(cf, ThisProperty.ThePropertyID)
            CALMEVIO.BELMETEC.CustomField.AddCustomFieldForAssessment(cf, ThisAssessment.AssessmentID)
        Next
    End Sub

    ''' <summary>
    ''' Clears the assessment's stored refinements, then scans six rows of controls. A row is saved
    ''' only when its trimmed name is longer than one character, so a blank or single-character row
    ''' writes nothing. Example: i = 3 reads lbRefinement3Name, tbRefinement3Qty and
    ''' tbRefinement3UnitCost, looks up the ID for that name and saves quantity and cost.
    ''' </summary>
    Private Sub UpdateRefinements()
        CALMEVIO.BELMETEC.Refinement.deleteAssessment_Refinement(AssessmentID)

        Dim theRefinementName As String = "lbRefinement"
        Dim theQty As Double
        Dim theCost As Double
        ' The quantity and cost builders start from the same prefix and differ only in the suffix
        ' appended in the loop.
        Dim sQty As String = "tbRefinement"
        Dim sCost As String = "tbRefinement"
        For i = 1 To 6
            ' With strings, &= and += both concatenate, so after this pair the name is prefix,
            ' index, then "Name".
            theRefinementName &= i
            theRefinementName += "Name"
            sQty &= i
            sQty += "Qty"
            sCost &= i
            sCost += "UnitCost"
            ' Passing True searches nested containers such as tab pages and group boxes; indexing
            ' (0) requires the named control to exist, since an empty result array has no element
            ' to read.
            Dim firstMatch As Control() = Me.Controls.Find(theRefinementName, True)

            Dim sName As String = firstMatch(0).Text
            Dim qtyMatch As Control() = Me.Controls.Find(sQty, True)
            Dim sQuantity As String = qtyMatch(0).Text
            Dim costMatch As Control() = Me.Controls.Find(sCost, True)
            Dim sUnitCost As String = costMatch(0).Text

            sName = sName.Trim
            If sName.Length > 1 Then
                Dim refineID As Integer
                refineID = CALMEVIO.BELMETEC.Refinement.getRefinementID(sName)

                ' Text that IsNumeric accepts is converted, e.g. "2.5" gives 2.5; blank or
                ' non-numeric text is saved as 0 rather than skipping the row.
                If IsNumeric(sQuantity) Then
                    theQty = CDbl(sQuantity)

                Else
                    theQty = 0
                End If

                If IsNumeric(sUnitCost) Then
                    theCost = CDbl(sUnitCost)
                Else
                    theCost = 0
                End If

                CALMEVIO.BELMETEC.Refinement.udpAssessment_Refinement(AssessmentID, _
                                               refineID, _
                                               theQty, _
                                               theCost)
            End If

            ' Reset to the bare prefixes so the next index is not appended to this one; without
            ' it, i = 2 would build lbRefinement1Name2Name.
            theRefinementName = "lbRefinement"
            sQty = "tbRefinement"
            sCost = "tbRefinement"
            sName = ""
            sQuantity = ""
            sUnitCost = ""
            If i = 6 Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Deletes the assessment's stored damage rows, then for each index from 1 to
    ''' TheDamageItems.Count reads the item name from lbItem{i}Name and the percent from
    ''' tbPercentDamaged{i}, and saves one row. When TheDamageItems is empty, the delete still runs
    ''' and nothing is added. The count sets how many numbered control pairs are read, so it must
    ''' not exceed the pairs on the form.
    ''' </summary>
    Private Sub UpdateDamageItem()
        ' Save the Damage Items
        CALMEVIO.BELMETEC.DamageItem.deleteAssessment_Damage(AssessmentID)
        ' 1 through 7
        If TheDamageItems.Count > 0 Then

            Dim sItem As String = "lbItem"
            Dim sPercent As String = "tbPercentDamaged"
            Dim iDamageID As Integer
            Dim dPercentDamaged As Double
            Dim sDamageItemName As String

            For i = 1 To TheDamageItems.Count

                sItem &= i
                sItem += "Name"
                ' Percent boxes have no suffix: i = 2 gives tbPercentDamaged2, while the label
                ' name becomes lbItem2Name.
                sPercent &= i
                Dim percentmatch As Control() = Me.Controls.Find(sPercent, True)

                Dim sname As Control() = Me.Controls.Find(sItem, True)
                sDamageItemName = sname(0).Text

                ' CDbl throws on blank or non-numeric text, and the catch records 0 percent
                ' instead; "35" gives 35.
                Try
                    dPercentDamaged = CDbl(percentmatch(0).Text)
                Catch ex As Exception
                    dPercentDamaged = 0
                End Try

                ' The damage ID is the DamageID of the object returned for the label's text, so
                ' the label text is what links the row to a stored damage item.
                iDamageID = CALMEVIO.BELMETEC.DamageItem.getDamageID_DamageName(sDamageItemName).DamageID
                CALMEVIO.BELMETEC.DamageItem.updAssessment_Damage(AssessmentID, _
                                           iDamageID, _
                                           dPercentDamaged)
                ' Reset the builders so the next pass appends its index to the bare prefixes.
                sItem = "lbItem"
                sPercent = "tbPercentDamaged"
                dPercentDamaged = 0

                If i = TheDamageItems.Count Then
                    Exit For
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Copies address, community and inspector values into the shared frmMDIParent.CarryOverHash
    ''' under fixed keys, which btnGetCarryOver_Click reads back by the same keys. Combo boxes store
    ''' SelectedValue rather than text, and the inspection date stores the picker's Value.
    ''' </summary>
    Private Sub SetCarryOver()
        frmMDIParent.CarryOverHash("Subdivision") = tbSubdivision.Text
        ' The "CommunityID" key takes tbCommunityNFIPID; on restore, that one value fills both
        ' tbCommunityNameID and tbCommunityNFIPID.
        frmMDIParent.CarryOverHash("CommunityID") = tbCommunityNFIPID.Text
        frmMDIParent.CarryOverHash("CommunityName") = tbCommunityName.Text
        frmMDIParent.CarryOverHash("StreetName") = tbAddressLine2.Text
        frmMDIParent.CarryOverHash("StreetSuffixID") = cbStreetSuffix.SelectedValue
        frmMDIParent.CarryOverHash("City") = tbCity.Text
        frmMDIParent.CarryOverHash("StateID") = cbState.SelectedValue
        frmMDIParent.CarryOverHash("Zip") = tbZip.Text
        frmMDIParent.CarryOverHash("CountyID") = cbCounty.SelectedValue
        frmMDIParent.CarryOverHash("InspectorName") = tbInspectorName.Text
        frmMDIParent.CarryOverHash("InspectorPhone") = tbInspectorPhoneNumber.Text
        frmMDIParent.CarryOverHash("DateOfInspection") = cbDateOfInspection.Value

    End Sub

    ''' <summary>
    ''' Closes the popup if it is showing, clears the form's Name and refreshes the parent's status
    ''' bar. Any exception from checking or closing popup is swallowed, so the remaining steps still
    ''' run during disposal.
    ''' </summary>
    Private Sub frmNewCommercial_Disposed(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
                                  Handles Me.Disposed
        Try
            If popup.Visible Then popup.Close()
        Catch ex As Exception
        End Try

        Me.Name = vbNullString
        frmMDIParent.loadStatusBar()


    End Sub

    ''' <summary>
    ''' Raises ShowHelp with the document code and page; the form opens nothing itself, and with no
    ''' subscriber RaiseEvent does nothing. Callers pass an Integer page, which VB converts to the
    ''' String parameter.
    ''' </summary>
    Private Sub openPDF(ByVal theDoc As String, ByVal thePage As String)
        RaiseEvent ShowHelp(theDoc, thePage)
    End Sub
    ''' <summary>
    ''' Each help icon below passes the same document code with its own page, and several icons
    ''' share a page, e.g. sprinkler and conveyance both use 51.
    ''' </summary>
    Private Sub pbHelpStories_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                            Handles pbHelpStories.Click
        openPDF("UM", 49)
    End Sub
    Private Sub pbHelpUse_Click(ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
            Handles pbHelpUse.Click
        openPDF("UM", 50)
    End Sub

    Private Sub pbHelpSprinkler_Click(ByVal sender As Object, _
                ByVal e As System.EventArgs) _
        Handles pbHelpSprinkler.Click
        openPDF("UM", 51)
    End Sub
    Private Sub pbHelpConveyance_Click(ByVal sender As Object, _
                ByVal e As System.EventArgs) _
        Handles pbHelpConveyance.Click
        openPDF("UM", 51)
    End Sub
    Private Sub pbHelpQuality_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                            Handles pbHelpQuality.Click
        openPDF("UM", 36)
    End Sub

    ''' <summary>
    ''' PictureBox1, PictureBox2 and pbAdjustment1Help all open page 41.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                          Handles PictureBox1.Click
        openPDF("UM", 41)
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                          Handles PictureBox2.Click
        openPDF("UM", 41)
    End Sub

    Private Sub pbAdjustment1Help_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                                Handles pbAdjustment1Help.Click
        openPDF("UM", 41)
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                          Handles PictureBox3.Click
        openPDF("UM", 42)
    End Sub

    Private Sub pbHelpCACV_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                          Handles pbHelpCACV.Click
        openPDF("UM", 38)
    End Sub

    Private Sub pbHelpTax_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                         Handles pbHelpTax.Click
        openPDF("UM", 47)
    End Sub

    ''' <summary>
    ''' The method name does not match its control: it handles pbElement1.Click, and PictureBox4
    ''' below opens the same page.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                         Handles pbElement1.Click
        openPDF("UM", 52)
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                         Handles PictureBox4.Click
        openPDF("UM", 52)
    End Sub

    ''' <summary>
    ''' Opens the same page as PictureBox3.
    ''' </summary>
    Private Sub pbHelpDepreciation_Click(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                          Handles pbHelpDepreciation.Click
        openPDF("UM", 42)
    End Sub



    ''' <summary>
    ''' Adds the selected field only when an entry past index 0 is chosen and fewer than three are
    ''' held, matching the three gbCF panels, then rebuilds the panel from WorkCustomFields.
    ''' </summary>
    Private Sub btAddField_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                          Handles btAddField.Click
        If cbCustomeFields.SelectedIndex > 0 And WorkCustomFields.Count < 3 Then
            WorkCustomFields.add(CType(cbCustomeFields.SelectedItem, CALMEVIO.BELMETEC.CustomField))
            ReLoadCustomFieldPanel("")
        End If

    End Sub

    ''' <summary>
    ''' Finds the position of the entry whose CustomField equals gbCF1's caption and removes it. If
    ''' no entry matches, the counter ends one past the last item, so the caption must name a held
    ''' field.
    ''' </summary>
    Private Sub btCF1Remove_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                          Handles btCF1Remove.Click
        Dim cfcount As Integer = 0
        For Each cf As CALMEVIO.BELMETEC.CustomField In WorkCustomFields
            If cf.CustomField = gbCF1.Text Then
                Exit For
            End If

            cfcount += 1
        Next
        WorkCustomFields.RemoveAt(cfcount)

        ReLoadCustomFieldPanel("")

    End Sub

    ''' <summary>
    ''' Same search and removal as btCF1Remove_Click, keyed on gbCF2's caption.
    ''' </summary>
    Private Sub btCF2Remove_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                          Handles btCF2Remove.Click
        Dim cfcount As Integer = 0
        For Each cf As CALMEVIO.BELMETEC.CustomField In WorkCustomFields
            If cf.CustomField = gbCF2.Text Then
                Exit For
            End If
            cfcount += 1
        Next
        WorkCustomFields.RemoveAt(cfcount)

        ReLoadCustomFieldPanel("")
    End Sub

    ''' <summary>
    ''' Same search and removal, keyed on gbCF3's caption.
    ''' </summary>
    Private Sub btCF3Remove_Click(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                          Handles btCF3Remove.Click
        Dim cfcount As Integer = 0
        For Each cf As CALMEVIO.BELMETEC.CustomField In WorkCustomFields
            If cf.CustomField = gbCF3.Text Then
                Exit For
            End If
            cfcount += 1
        Next
        WorkCustomFields.RemoveAt(cfcount)
        ReLoadCustomFieldPanel("")
    End Sub
    ''' <summary>
    ''' Keeps WorkCustomFields in step with typing: the entry whose name equals gbCF1's caption gets
    ''' the trimmed text as theValue. UpdateCustomFields later saves these objects, so typed values
    ''' reach storage through this handler.
    ''' </summary>
    Private Sub tbCustomField1_TextChanged(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) _
                                    Handles tbCustomField1.TextChanged
        Dim cfcount As Integer = 0
        For Each cf As CALMEVIO.BELMETEC.CustomField In WorkCustomFields
            If cf.CustomField = gbCF1.Text Then
                Exit For
            End If

            cfcount += 1
        Next
        WorkCustomFields.item(cfcount).theValue = tbCustomField1.Text.Trim
    End Sub


    ''' <summary>
    ''' Same update for the entry named by gbCF2's caption.
    ''' </summary>
    Private Sub tbCustomField2_TextChanged(ByVal sender As Object, _
                             ByVal e As System.EventArgs) _
                        Handles tbCustomField2.TextChanged
        Dim cfcount As Integer = 0
        For Each cf As CALMEVIO.BELMETEC.CustomField In WorkCustomFields
            If cf.CustomField = gbCF2.Text Then
                Exit For
            End If

            cfcount += 1
        Next
        WorkCustomFields.item(cfcount).theValue = tbCustomField2.Text.Trim
    End Sub
    ''' <summary>
    ''' Same update for the entry named by gbCF3's caption.
    ''' </summary>
    Private Sub tbCustomField3_TextChanged(ByVal sender As Object, _
                             ByVal e As System.EventArgs) _
                        Handles tbCustomField3.TextChanged
        Dim cfcount As Integer = 0
        For Each cf As CALMEVIO.BELMETEC.CustomField In WorkCustomFields
            If cf.CustomField = gbCF3.Text Then
                Exit For
            End If

            cfcount += 1
        Next
        WorkCustomFields.item(cfcount).theValue = tbCustomField3.Text.Trim
    End Sub
    ''' <summary>
    ''' Fills address and inspector fields from frmMDIParent.CarryOverHash. The flag first records
    ''' whether any target already holds data; it is reset to False only when the user answers OK.
    ''' So Cancel leaves the form unchanged, and an empty form is filled without asking.
    ''' </summary>
    Private Sub btnGetCarryOver_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) _
                            Handles btnGetCarryOver.Click
        ' first check to see if there is any data
        Dim sendOverwriteWarning As Boolean = False

        If Len(Trim(tbSubdivision.Text)) > 0 Then
            sendOverwriteWarning = True
        End If

        If Len(Trim(tbCommunityNameID.Text)) > 0 Then
            sendOverwriteWarning = True
        End If

        If Len(Trim(tbCommunityName.Text)) > 0 Then
            sendOverwriteWarning = True
        End If

        If Len(Trim(tbAddressLine2.Text)) > 0 Then
            sendOverwriteWarning = True
        End If

        ' Combo boxes count as filled only past index 0, so the first entry is treated as empty.
        If cbStreetSuffix.SelectedIndex > 0 Then
            sendOverwriteWarning = True
        End If

        If Len(Trim(tbCity.Text)) > 0 Then
            sendOverwriteWarning = True
        End If

        If cbState.SelectedIndex > 0 Then
            sendOverwriteWarning = True
        End If

        If Len(Trim(tbZip.Text)) > 0 Then
            sendOverwriteWarning = True
        End If

        If cbCounty.SelectedIndex > 0 Then
            sendOverwriteWarning = True
        End If

        If Len(Trim(tbInspectorName.Text)) > 0 Then
            sendOverwriteWarning = True
        End If

        ' The phone box counts as filled only when more than four characters remain after
        ' stripping parentheses, dashes and spaces, e.g. "(12) 34" leaves "1234", four characters,
        ' and does not count.
        If Len(Trim(tbInspectorPhoneNumber.Text).Replace("(", "").Replace(")", "").Replace("-", "").Replace(" ", "")) > 4 Then
            sendOverwriteWarning = True
        End If

        If Len(Trim(cbDateOfInspection.Text)) > 0 Then
            sendOverwriteWarning = True
        End If

        If sendOverwriteWarning Then
            If MsgBox("This record has existing data." & vbCrLf & "Would you like to over write it?", _
               MsgBoxStyle.OkCancel, "New Residential Assessment") = MsgBoxResult.Ok Then
                sendOverwriteWarning = False
            End If

        End If

        ' Reached when nothing was filled or when the user chose OK.
        If sendOverwriteWarning = False Then
            tbSubdivision.Text = frmMDIParent.CarryOverHash("Subdivision")
            tbCommunityNameID.Text = frmMDIParent.CarryOverHash("CommunityID")
            tbCommunityNFIPID.Text = frmMDIParent.CarryOverHash("CommunityID")
            tbCommunityName.Text = frmMDIParent.CarryOverHash("CommunityName")
            tbAddressLine2.Text = frmMDIParent.CarryOverHash("StreetName")
            ' The suffix is set here by index from the stored value and again below by
            ' SelectedValue; a failure in either is ignored.
            Try
                cbStreetSuffix.SelectedIndex = CType(frmMDIParent.CarryOverHash("StreetSuffixID"), Integer)
            Catch ex As Exception
            End Try

            tbCity.Text = frmMDIParent.CarryOverHash("City")
            tbZip.Text = frmMDIParent.CarryOverHash("Zip")

            tbInspectorName.Text = frmMDIParent.CarryOverHash("InspectorName")
            tbInspectorPhoneNumber.Text = frmMDIParent.CarryOverHash("InspectorPhone")

            ' If the stored value cannot be assigned to the picker, today's date is used instead.
            Try
                cbDateOfInspection.Value = frmMDIParent.CarryOverHash("DateOfInspection")
            Catch ex As Exception
                cbDateOfInspection.Value = Now.ToShortDateString()
            End Try

            StopEvents = False

            Try
                ' State is set before county, and county only when a state resolved past index 0.
                ' One Try covers all three, so a failure on the suffix also skips state and
                ' county.
                cbStreetSuffix.SelectedValue = CType(frmMDIParent.CarryOverHash("StreetSuffixID"), Integer)
                cbState.SelectedValue = CType(frmMDIParent.CarryOverHash("StateID"), Integer)
                If cbState.SelectedIndex > 0 Then
                    cbCounty.SelectedValue = CType(frmMDIParent.CarryOverHash("CountyID"), Integer)
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Opens a report window under the same MDI parent for this assessment's ID; the detailed
    ''' report button below differs only in title.
    ''' </summary>
    Private Sub btSummaryReport_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles btSummaryReport.Click

        Dim theReport As New frmReport
        theReport.MdiParent = Me.MdiParent
        theReport.ReportTitle = "All Non-Residential (Summary Report)"
        theReport.AssessmentID = AssessmentID
        theReport.Show()
    End Sub

    ''' <summary>
    ''' Each visibility change checks HardClose, so once it is set, the next show or hide closes the
    ''' form.
    ''' </summary>
    Private Sub frmNewResidential_VisibleChanged(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) _
                                 Handles Me.VisibleChanged
        If HardClose Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Opens a web page through the system's default handler; any failure to start it is ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
                               Handles LinkLabel1.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.fema.gov/library")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btDetailedReport_Click(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) _
                               Handles btDetailedReport.Click

        Dim theReport As New frmReport
        theReport.MdiParent = Me.MdiParent
        theReport.ReportTitle = "All Non-Residential (Detailed Report)"
        theReport.AssessmentID = AssessmentID
        theReport.Show()
    End Sub

    ''' <summary>
    ''' Disables each direct child of each tab page; nested controls act disabled through their
    ''' parent. Then it removes the tab at index 5, which needs at least six tabs in their designed
    ''' order.
    ''' </summary>
    Private Sub TurnOffControls()
        ' go through the tabs first
        For Each t As TabPage In Me.tabControlMain.TabPages
            For Each c As Control In t.Controls
                c.Enabled = False
            Next
        Next
        Me.tabControlMain.TabPages.RemoveAt(5)

    End Sub

    ''' <summary>
    ''' When checked, disables four group boxes and the rating combo, zeros refinement quantities
    ''' and damage percents, fixes base cost and multiplier at 1 as read-only, and hides
    ''' damage-related help icons. When unchecked, it sets blank values rather than restoring
    ''' earlier entries, so entries typed before either change are lost.
    ''' </summary>
    Private Sub cbNoPyhsicalDamage_CheckedChanged(ByVal sender As Object, _
                                                  ByVal e As System.EventArgs) _
                                        Handles cbNoPyhsicalDamage.CheckedChanged
        If cbNoPyhsicalDamage.Checked Then
            GroupBox2.Enabled = False
            GroupBox3.Enabled = False
            GroupBox5.Enabled = False
            GroupBox6.Enabled = False

            cbDepreciationRating.Enabled = False

            ' The fixed index 7 needs the rating list to hold at least eight entries.
            cbDepreciationRating.SelectedIndex = 7
            tbDepreciationPercent.Text = "0 %"
            rtbExplanation.Text = "No physical damage for this structure."

            ' These zeros parse as numeric 0, so UpdateRefinements still saves any named row with
            ' quantity 0, and UpdateDamageItem saves 0 percent.
            tbRefinement1Qty.Text = "0"
            tbRefinement2Qty.Text = "0"
            tbRefinement3Qty.Text = "0"
            tbRefinement4Qty.Text = "0"
            tbRefinement5Qty.Text = "0"
            tbRefinement6Qty.Text = "0"


            tbPercentDamaged1.Text = "0"
            tbPercentDamaged2.Text = "0"
            tbPercentDamaged3.Text = "0"
            tbPercentDamaged4.Text = "0"
            tbPercentDamaged5.Text = "0"
            tbPercentDamaged6.Text = "0"
            tbPercentDamaged7.Text = "0"

            ' Both values are fixed at 1 and locked while the box stays checked.
            tbBaseCostPerSF.Text = "1"
            tbBaseCostPerSF.ReadOnly = True
            tbLocalMultiplier.Text = "1"
            tbLocalMultiplier.ReadOnly = True

            PictureBox1.Hide()

            PictureBox2.Hide()

            pbAdjustment1Help.Hide()

            PictureBox3.Hide()

            pbHelpDepreciation.Hide()

            pbHelpCACV.Hide()

            PictureBox4.Hide()

            pbElement1.Hide()

        Else
            ' Puts the rating combo back at its fixed position and shows it in place of
            ' cbDepreciation.
            cbDepreciationRating.Enabled = True
            lblDepreciationDesc.Text = "Depreciation Rating"
            cbDepreciationRating.Location = New System.Drawing.Point(449, 159)
            cbDepreciation.Location = New System.Drawing.Point(73, 233)
            cbDepreciationRating.Visible = True
            cbDepreciation.Visible = False
            cbDepreciation.Enabled = False
            cbDepreciationRating.SelectedIndex = 0


            GroupBox2.Enabled = True

            GroupBox3.Enabled = True

            GroupBox5.Enabled = True

            GroupBox6.Enabled = True

            cbDepreciation.Enabled = True
            tbDepreciationPercent.Enabled = True
            cbDepreciation.SelectedIndex = 0
            ' Blank text is not numeric, so a later save records 0 for these quantities and
            ' percents: IsNumeric rejects it in UpdateRefinements, and CDbl throws into the 0
            ' fallback in UpdateDamageItem.
            tbDepreciationPercent.Text = String.Empty
            lbExplanation.Visible = False
            rtbExplanation.Visible = False
            rtbExplanation.Text = String.Empty

            tbRefinement1Qty.Text = String.Empty
            tbRefinement2Qty.Text = String.Empty
            tbRefinement3Qty.Text = String.Empty
            tbRefinement4Qty.Text = String.Empty
            tbRefinement5Qty.Text = String.Empty
            tbRefinement6Qty.Text = String.Empty


            tbPercentDamaged1.Text = String.Empty
            tbPercentDamaged2.Text = String.Empty
            tbPercentDamaged3.Text = String.Empty
            tbPercentDamaged4.Text = String.Empty
            tbPercentDamaged5.Text = String.Empty
            tbPercentDamaged6.Text = String.Empty
            tbPercentDamaged7.Text = String.Empty

            tbBaseCostPerSF.Text = String.Empty
            tbBaseCostPerSF.ReadOnly = False
            tbLocalMultiplier.Text = String.Empty
            tbLocalMultiplier.ReadOnly = False


            PictureBox1.Show()

            PictureBox2.Show()

            pbAdjustment1Help.Show()

            PictureBox3.Show()
            pbHelpDepreciation.Show()

            pbHelpCACV.Show()

            PictureBox4.Show()

            pbElement1.Show()
        End If
    End Sub
    ''' <summary>
    ''' Passes the wheel to the form's own OnMouseWheel and marks the combo's event handled, so
    ''' scrolling over a closed list does not change its selection. The cast depends on WinForms
    ''' delivering HandledMouseEventArgs for this event.
    ''' </summary>
    Public Sub cbCustomeFields_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) _
                                   Handles cbCustomeFields.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim eX As System.Windows.Forms.HandledMouseEventArgs = m
        eX.Handled = True
    End Sub

    ''' <summary>
    ''' Same wheel suppression for the street suffix combo.
    ''' </summary>
    Public Sub cbSuffix_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) _
                                   Handles cbSuffix.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim eX As System.Windows.Forms.HandledMouseEventArgs = m
        eX.Handled = True
    End Sub

    ''' <summary>
    ''' Same wheel suppression for the zone combo.
    ''' </summary>
    Public Sub cbFirmZone_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) _
                                   Handles cbFirmZone.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim eX As System.Windows.Forms.HandledMouseEventArgs = m
        eX.Handled = True
    End Sub

    ''' <summary>
    ''' Same wheel suppression for the floodway combo.
    ''' </summary>
    Public Sub cbFloodWay_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) _
                                   Handles cbFloodWay.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim eX As System.Windows.Forms.HandledMouseEventArgs = m
        eX.Handled = True
    End Sub

    ''' <summary>
    ''' Same wheel suppression for the depreciation rating combo, so its fixed selections are not
    ''' changed by scrolling.
    ''' </summary>
    Public Sub cbDepreciationRating_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) _
                                   Handles cbDepreciationRating.MouseWheel
        MyBase.OnMouseWheel(m)
        Dim eX As System.Windows.Forms.HandledMouseEventArgs = m
        eX.Handled = True
    End Sub

End Class
