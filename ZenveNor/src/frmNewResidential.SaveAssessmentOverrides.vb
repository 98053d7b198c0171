Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid


Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

#Region "Save Changes To Assessment Overrides"
    Private Sub SaveAssessmentOverrides()
        'This function will save any differences between what was stored in the database and what the user
        'has changed during the assessment process to the AssessmentOverrides/AssessmentOverridesValues tables.

        Dim tmpAssessmentOverridesValues As BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride 'this object will store any previous
        'overrides from the AssessmentOverridesValues table (will use to compare against current changes)

        Try

            'ResidenceTypeID-Field 1
            If HistoricProperty.ResidenceTypeID <> ThisProperty.ResidenceTypeID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The lookup, the insert, the update and the delete in one block must all use the
                ' same CALMEVIOWindowsFields member. With a mismatch, the row would be written under
                ' one key and looked up under another, so each save would add a new row. The
                ' returned object must not be Nothing. Reading its AssessmentOverrideID would
                ' throw, and the Catch would end the method before any later field.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceType)

                ' An AssessmentOverrideID of Nothing is how the lookup reports that this
                ' assessment has no stored row for this field. Only then is a new Guid key made,
                ' as its 36-character hyphenated string. Add and Update both take the old value
                ' first and the new value second, HistoricProperty before ThisProperty. Swapping
                ' them would invert every stored change. ThisAssessment.TheInspector is read only
                ' on this changed-value path.
                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceType, HistoricProperty.ResidenceTypeID, ThisProperty.ResidenceTypeID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ResidenceTypeID, ThisProperty.ResidenceTypeID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' This branch runs when the value equals the original, including when the
                ' inspector edited a field and later set it back. Removing the row means no stored
                ' change ever has matching old and new values.
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceType)
                ' This reads as (AssessmentOverrideID Is Nothing) = False, because Is and = share
                ' precedence and run left to right. The delete therefore runs only when a row was
                ' found. An unchanged field with no row costs one lookup and no write.
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    ' TheInspector is not read on the delete path. Removals still go through when
                    ' ThisAssessment.TheInspector is Nothing, but the first changed field would
                    ' then throw and end the method.
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'QualityID-Field 4
            If HistoricProperty.QualityID <> ThisProperty.QualityID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The heading numbers skip values, going from 1 to 4. The row is identified by
                ' CALMEVIOWindowsFields.Quality, not by the heading number.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Quality)

                ' The update keeps the row's existing AssessmentOverrideID and rewrites its old
                ' value, new value and inspector name. The stored name is therefore whoever saved
                ' last, not whoever first made the change.
                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Quality, HistoricProperty.QualityID, ThisProperty.QualityID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.QualityID, ThisProperty.QualityID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Quality)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'ParcelNumber-Field 5
            If HistoricProperty.ParcelNumber <> ThisProperty.ParcelNumber Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' If ParcelNumber is a String, VB's <> treats Nothing and "" as equal. A value
                ' that goes from Nothing to "" then counts as unchanged, and any existing row is
                ' deleted rather than updated.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ParcelNumber)

                ' Every row inserted here gets a fresh Guid, so the key does not depend on
                ' ParcelNumber or on the assessment.
                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ParcelNumber, HistoricProperty.ParcelNumber, ThisProperty.ParcelNumber, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ParcelNumber, ThisProperty.ParcelNumber, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ParcelNumber)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'LotNumber-Field 6
            If HistoricProperty.LotNumber <> ThisProperty.LotNumber Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' For String fields the result of <> follows the project's Option Compare setting.
                ' Under Text, a change in letter case alone is not recorded and any existing row
                ' is removed. Under Binary, it is recorded.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.LotNumber)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.LotNumber, HistoricProperty.LotNumber, ThisProperty.LotNumber, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.LotNumber, ThisProperty.LotNumber, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.LotNumber)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'Subdivision-Field 7
            If HistoricProperty.Subdivision <> ThisProperty.Subdivision Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Subdivision follows the same rule. Changing it back to the original text on a
                ' later save removes the row instead of storing equal old and new values.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Subdivision)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Subdivision, HistoricProperty.Subdivision, ThisProperty.Subdivision, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.Subdivision, ThisProperty.Subdivision, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Subdivision)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'YearOfConstruction-Field 8
            If HistoricProperty.YearOfConstruction <> ThisProperty.YearOfConstruction Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' YearOfConstruction is compared with an exact <>. Any difference from the
                ' original, however small, produces a row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.YearOfConstruction)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.YearOfConstruction, HistoricProperty.YearOfConstruction, ThisProperty.YearOfConstruction, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.YearOfConstruction, ThisProperty.YearOfConstruction, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.YearOfConstruction)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'Longitude-Field 9
            If HistoricProperty.Longitude <> ThisProperty.Longitude Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Longitude and Latitude have separate keys. Editing only longitude inserts or
                ' updates one row and sends the Latitude block down the delete path. <> is exact,
                ' so any numeric difference counts as a change.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Longitude)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Longitude, HistoricProperty.Longitude, ThisProperty.Longitude, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.Longitude, ThisProperty.Longitude, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Longitude)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'Latitude-Field 10
            If HistoricProperty.Latitude <> ThisProperty.Latitude Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' A point moved in both directions gives two rows, one per coordinate. Setting
                ' only latitude back removes just its own row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Latitude)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Latitude, HistoricProperty.Latitude, ThisProperty.Latitude, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.Latitude, ThisProperty.Latitude, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Latitude)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If


            'Datum-Field 11
            If HistoricProperty.Datum <> ThisProperty.Datum Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Datum is compared on its own. A datum change with the coordinates left alone
                ' gives exactly one row, and the coordinate rows are not touched.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Datum)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Datum, HistoricProperty.Datum, ThisProperty.Datum, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.Datum, ThisProperty.Datum, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Datum)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'FloorElevation-Field 13
            If HistoricProperty.FloorElevation <> ThisProperty.FloorElevation Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' FloorElevation is read from the property itself, while BaseFloodElevation
                ' further down is read from NFIPInfo. They use different keys, so neither affects
                ' the other's row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.FloorElevation)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.FloorElevation, HistoricProperty.FloorElevation, ThisProperty.FloorElevation, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.FloorElevation, ThisProperty.FloorElevation, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.FloorElevation)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'ResidenceInformation-Field 14
            If HistoricProperty.ResidenceInformation <> ThisProperty.ResidenceInformation Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' ResidenceInformation follows the same rule. If it is a String, an edit that only
                ' clears a Nothing value to "" is treated as no change.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceInformation)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceInformation, HistoricProperty.ResidenceInformation, ThisProperty.ResidenceInformation, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ResidenceInformation, ThisProperty.ResidenceInformation, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceInformation)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'PropertyAddress...First Name-Field 15
            If HistoricProperty.ThePropertyAddress.FirstName <> ThisProperty.ThePropertyAddress.FirstName Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' From here to the CellPhone block, every value is read through ThePropertyAddress
                ' on both objects. If either has it set to Nothing, this comparison throws. No
                ' address, NFIP, adjustment or owner field is then processed.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressFirstName)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressFirstName, HistoricProperty.ThePropertyAddress.FirstName, ThisProperty.ThePropertyAddress.FirstName, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.FirstName, ThisProperty.ThePropertyAddress.FirstName, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressFirstName)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'PropertyAddress...Last Name-Field 16
            If HistoricProperty.ThePropertyAddress.LastName <> ThisProperty.ThePropertyAddress.LastName Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The property address last name is keyed separately from the first name. Changing
                ' one leaves the other's row as it is.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressLastName)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressLastName, HistoricProperty.ThePropertyAddress.LastName, ThisProperty.ThePropertyAddress.LastName, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.LastName, ThisProperty.ThePropertyAddress.LastName, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressLastName)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'PropertyAddress...AddressLine1-Field 17
            If HistoricProperty.ThePropertyAddress.AddressLine1 <> ThisProperty.ThePropertyAddress.AddressLine1 Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' AddressLine1 and AddressLine2 are tracked one by one. Moving text from one line
                ' to the other gives two rows.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1, HistoricProperty.ThePropertyAddress.AddressLine1, ThisProperty.ThePropertyAddress.AddressLine1, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.AddressLine1, ThisProperty.ThePropertyAddress.AddressLine1, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'PropertyAddress...AddressLine2-Field 18
            If HistoricProperty.ThePropertyAddress.AddressLine2 <> ThisProperty.ThePropertyAddress.AddressLine2 Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' A stored row for AddressLine2 is removed as soon as the edited value matches the
                ' original again.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2, HistoricProperty.ThePropertyAddress.AddressLine2, ThisProperty.ThePropertyAddress.AddressLine2, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.AddressLine2, ThisProperty.ThePropertyAddress.AddressLine2, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            ' A StreetSuffixID of 0 on the edited property address is replaced by 203 before the
            ' comparison below, so 0 is never compared or written as the new value for this field.
            ' The assignment changes ThisProperty itself, and the change stays after this method
            ' returns, so anything that reads ThisProperty later sees 203. If HistoricProperty
            ' holds 0 here, the two values now differ and a 0-to-203 row is written even though
            ' the inspector entered nothing. Moving this step below the comparison would compare
            ' and store 0 instead.
            If ThisProperty.ThePropertyAddress.StreetSuffixID = 0 Then
                ThisProperty.ThePropertyAddress.StreetSuffixID = 203
            End If

            'PropertyAddress...StreetSuffix-Field 19
            If HistoricProperty.ThePropertyAddress.StreetSuffixID <> ThisProperty.ThePropertyAddress.StreetSuffixID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The value compared here is the one after the replacement above. Say the edit was
                ' left at 0 and the original holds 203: the two compare equal, no row is written,
                ' and an existing row is removed.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix, HistoricProperty.ThePropertyAddress.StreetSuffixID, ThisProperty.ThePropertyAddress.StreetSuffixID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.StreetSuffixID, ThisProperty.ThePropertyAddress.StreetSuffixID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            ' Same rule for the property address CountyID: 0 becomes 3255. This must stay above
            ' the County comparison, or 0 would be compared and stored as the new value. The
            ' replacement stays on ThisProperty after the method returns.
            If ThisProperty.ThePropertyAddress.CountyID = 0 Then
                ThisProperty.ThePropertyAddress.CountyID = 3255
            End If

            'PropertyAddress...CountyID-Field 20
            If HistoricProperty.ThePropertyAddress.CountyID <> ThisProperty.ThePropertyAddress.CountyID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The compared CountyID is the value after the replacement above. An edit left at
                ' 0 against an original of 3255 counts as unchanged.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCounty)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCounty, HistoricProperty.ThePropertyAddress.CountyID, ThisProperty.ThePropertyAddress.CountyID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.CountyID, ThisProperty.ThePropertyAddress.CountyID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCounty)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            ' Same rule for the property address StateID: 0 becomes 60 before the comparison, and
            ' ThisProperty keeps the replaced value. An original record holding 0 will show a
            ' change to 60 on every save until the row is updated or the original changes.
            If ThisProperty.ThePropertyAddress.StateID = 0 Then
                ThisProperty.ThePropertyAddress.StateID = 60
            End If

            'PropertyAddress...StateID-Field 21
            If HistoricProperty.ThePropertyAddress.StateID <> ThisProperty.ThePropertyAddress.StateID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The compared StateID is the value after the replacement above. An edit left at 0
                ' against an original of 60 counts as unchanged.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressState)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressState, HistoricProperty.ThePropertyAddress.StateID, ThisProperty.ThePropertyAddress.StateID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.StateID, ThisProperty.ThePropertyAddress.StateID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressState)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'PropertyAddress...Zip-Field 22
            If HistoricProperty.ThePropertyAddress.Zip <> ThisProperty.ThePropertyAddress.Zip Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Zip is keyed apart from City and State. Correcting only the Zip writes one row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressZip)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressZip, HistoricProperty.ThePropertyAddress.Zip, ThisProperty.ThePropertyAddress.Zip, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.Zip, ThisProperty.ThePropertyAddress.Zip, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressZip)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'PropertyAddress...City-Field 23
            If HistoricProperty.ThePropertyAddress.City <> ThisProperty.ThePropertyAddress.City Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' City follows the same rule. A match with the original removes any stored row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCity)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCity, HistoricProperty.ThePropertyAddress.City, ThisProperty.ThePropertyAddress.City, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.City, ThisProperty.ThePropertyAddress.City, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCity)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'PropertyAddress...AddressPhone-Field 24
            If HistoricProperty.ThePropertyAddress.AddressPhone <> ThisProperty.ThePropertyAddress.AddressPhone Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' AddressPhone and CellPhone have separate keys. Moving a number from one field to
                ' the other writes two rows.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressPhone)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressPhone, HistoricProperty.ThePropertyAddress.AddressPhone, ThisProperty.ThePropertyAddress.AddressPhone, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.AddressPhone, ThisProperty.ThePropertyAddress.AddressPhone, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressPhone)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'PropertyAddress...CellPhone  Field 25
            If HistoricProperty.ThePropertyAddress.CellPhone <> ThisProperty.ThePropertyAddress.CellPhone Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' This is the last property-address field. An exception after this point leaves
                ' every property-address row already written.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCellPhone)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCellPhone, HistoricProperty.ThePropertyAddress.CellPhone, ThisProperty.ThePropertyAddress.CellPhone, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.CellPhone, ThisProperty.ThePropertyAddress.CellPhone, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCellPhone)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'FloodWayID-Field 28
            If HistoricProperty.NFIPInfo.FloodWayID <> ThisProperty.NFIPInfo.FloodWayID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' From here to the CommunityNameID block, values are read through NFIPInfo on both
                ' objects. Either one being Nothing stops the method at this field.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFloodwayID)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFloodwayID, HistoricProperty.NFIPInfo.FloodWayID, ThisProperty.NFIPInfo.FloodWayID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.NFIPInfo.FloodWayID, ThisProperty.NFIPInfo.FloodWayID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFloodwayID)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'FirmZoneID-Field 29
            If HistoricProperty.NFIPInfo.FirmZoneID <> ThisProperty.NFIPInfo.FirmZoneID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' FirmZoneID follows the same rule. Setting the original zone again removes the
                ' stored row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmZoneID)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmZoneID, HistoricProperty.NFIPInfo.FirmZoneID, ThisProperty.NFIPInfo.FirmZoneID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.NFIPInfo.FirmZoneID, ThisProperty.NFIPInfo.FirmZoneID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmZoneID)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'FirmPanelNumber-Field 30
            If HistoricProperty.NFIPInfo.FirmPanelNumber <> ThisProperty.NFIPInfo.FirmPanelNumber Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' FirmPanelNumber is keyed apart from FirmPanelDate and Suffix. Editing one of
                ' them writes only its own row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber, HistoricProperty.NFIPInfo.FirmPanelNumber, ThisProperty.NFIPInfo.FirmPanelNumber, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.NFIPInfo.FirmPanelNumber, ThisProperty.NFIPInfo.FirmPanelNumber, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'FirmPanelDate-Field 31
            If HistoricProperty.NFIPInfo.FirmPanelDate <> ThisProperty.NFIPInfo.FirmPanelDate Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' If FirmPanelDate is a Date, <> compares the whole value, including the time of
                ' day. A difference in time alone then counts as a change.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate, HistoricProperty.NFIPInfo.FirmPanelDate, ThisProperty.NFIPInfo.FirmPanelDate, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.NFIPInfo.FirmPanelDate, ThisProperty.NFIPInfo.FirmPanelDate, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'BaseFloodElevation-Field 32
            If HistoricProperty.NFIPInfo.BaseFloodElevation <> ThisProperty.NFIPInfo.BaseFloodElevation Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' BaseFloodElevation is compared exactly. It is independent of the FloorElevation
                ' row written earlier.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation, HistoricProperty.NFIPInfo.BaseFloodElevation, ThisProperty.NFIPInfo.BaseFloodElevation, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.NFIPInfo.BaseFloodElevation, ThisProperty.NFIPInfo.BaseFloodElevation, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'Suffix-Field 33
            If HistoricProperty.NFIPInfo.Suffix <> ThisProperty.NFIPInfo.Suffix Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Suffix here belongs to NFIPInfo and is keyed as NFIPSuffix. It is unrelated to
                ' the street suffix fields.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPSuffix)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPSuffix, HistoricProperty.NFIPInfo.Suffix, ThisProperty.NFIPInfo.Suffix, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.NFIPInfo.Suffix, ThisProperty.NFIPInfo.Suffix, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPSuffix)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'CommunityName-Field 34
            If HistoricProperty.NFIPInfo.CommunityName <> ThisProperty.NFIPInfo.CommunityName Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' CommunityName and CommunityNameID are tracked under separate keys. Editing both
                ' writes two rows, and setting one back removes only that one.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityName)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityName, HistoricProperty.NFIPInfo.CommunityName, ThisProperty.NFIPInfo.CommunityName, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.NFIPInfo.CommunityName, ThisProperty.NFIPInfo.CommunityName, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityName)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'CommunityNameID-Field 35
            If HistoricProperty.NFIPInfo.CommunityNameID <> ThisProperty.NFIPInfo.CommunityNameID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' CommunityNameID is compared independently of CommunityName. An ID change with
                ' the same name still produces a row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityNameID)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityNameID, HistoricProperty.NFIPInfo.CommunityNameID, ThisProperty.NFIPInfo.CommunityNameID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.NFIPInfo.CommunityNameID, ThisProperty.NFIPInfo.CommunityNameID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityNameID)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'FoundationID-Field 36
            If HistoricProperty.TheAdjustments.FoundationID <> ThisProperty.TheAdjustments.FoundationID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' From here to the StoryID block, values are read through TheAdjustments on both
                ' objects. Either one being Nothing stops the method at this field.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsFoundation)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsFoundation, HistoricProperty.TheAdjustments.FoundationID, ThisProperty.TheAdjustments.FoundationID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.TheAdjustments.FoundationID, ThisProperty.TheAdjustments.FoundationID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsFoundation)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'RoofingID-Field 37
            If HistoricProperty.TheAdjustments.RoofingID <> ThisProperty.TheAdjustments.RoofingID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' RoofingID follows the same rule. Each adjustment has its own key, so one change
                ' never rewrites another adjustment's row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsRoofing)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsRoofing, HistoricProperty.TheAdjustments.RoofingID, ThisProperty.TheAdjustments.RoofingID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.TheAdjustments.RoofingID, ThisProperty.TheAdjustments.RoofingID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsRoofing)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'SuperStructureID-Field 38
            If HistoricProperty.TheAdjustments.SuperstructureID <> ThisProperty.TheAdjustments.SuperstructureID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' SuperstructureID is read as SuperstructureID on both objects and stored under
                ' AdjustmentsSuperstructure.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure, HistoricProperty.TheAdjustments.SuperstructureID, ThisProperty.TheAdjustments.SuperstructureID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.TheAdjustments.SuperstructureID, ThisProperty.TheAdjustments.SuperstructureID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'HVAC-Field 39
            If HistoricProperty.TheAdjustments.HVACID <> ThisProperty.TheAdjustments.HVACID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' HVACID follows the same rule. Setting the original value again removes the row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsHVAC)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsHVAC, HistoricProperty.TheAdjustments.HVACID, ThisProperty.TheAdjustments.HVACID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.TheAdjustments.HVACID, ThisProperty.TheAdjustments.HVACID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsHVAC)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'ExteriorFinishID-Field 42
            If HistoricProperty.TheAdjustments.ExteriorFinishID <> ThisProperty.TheAdjustments.ExteriorFinishID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' ExteriorFinishID is stored under AdjustmentsExteriorFinish. It is independent of
                ' the other adjustment rows.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsExteriorFinish)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsExteriorFinish, HistoricProperty.TheAdjustments.ExteriorFinishID, ThisProperty.TheAdjustments.ExteriorFinishID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.TheAdjustments.ExteriorFinishID, ThisProperty.TheAdjustments.ExteriorFinishID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsExteriorFinish)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'StoryID-Field 43
            If HistoricProperty.TheAdjustments.StoryID <> ThisProperty.TheAdjustments.StoryID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' StoryID is the last adjustment field. An exception after this point leaves every
                ' adjustment row already written.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsStory)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsStory, HistoricProperty.TheAdjustments.StoryID, ThisProperty.TheAdjustments.StoryID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.TheAdjustments.StoryID, ThisProperty.TheAdjustments.StoryID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsStory)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...First Name-Field 49
            If HistoricProperty.OwnerAddress.FirstName <> ThisProperty.OwnerAddress.FirstName Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Owner address fields use their own keys, separate from the property address. The
                ' same first name changed in both addresses gives two rows. OwnerAddress must be
                ' set on both objects.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressFirstName)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressFirstName, HistoricProperty.OwnerAddress.FirstName, ThisProperty.OwnerAddress.FirstName, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.FirstName, ThisProperty.OwnerAddress.FirstName, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressFirstName)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...Last Name-Field 50
            If HistoricProperty.OwnerAddress.LastName <> ThisProperty.OwnerAddress.LastName Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The owner last name follows the same rule as the first name above it, under its
                ' own key.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressLastName)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressLastName, HistoricProperty.OwnerAddress.LastName, ThisProperty.OwnerAddress.LastName, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.LastName, ThisProperty.OwnerAddress.LastName, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressLastName)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...AddressLine1-Field 51
            If HistoricProperty.OwnerAddress.AddressLine1 <> ThisProperty.OwnerAddress.AddressLine1 Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' OwnerAddress.AddressLine1 is compared on its own. It is independent of the
                ' property address line stored earlier.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1, HistoricProperty.OwnerAddress.AddressLine1, ThisProperty.OwnerAddress.AddressLine1, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.AddressLine1, ThisProperty.OwnerAddress.AddressLine1, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...AddressLine2-Field 52
            If HistoricProperty.OwnerAddress.AddressLine2 <> ThisProperty.OwnerAddress.AddressLine2 Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' A stored row for owner AddressLine2 is removed as soon as the edited value
                ' matches the original again.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2, HistoricProperty.OwnerAddress.AddressLine2, ThisProperty.OwnerAddress.AddressLine2, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.AddressLine2, ThisProperty.OwnerAddress.AddressLine2, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            ' The owner address gets its own replacement, separate from the property address one
            ' above: 0 becomes 203. It does not look at SameChecked or at the property address
            ' values, and it must run before the owner StreetSuffix comparison. If an exception
            ' ends the method earlier, this replacement never happens.
            If ThisProperty.OwnerAddress.StreetSuffixID = 0 Then
                ThisProperty.OwnerAddress.StreetSuffixID = 203
            End If

            'OwnerAddress...StreetSuffix-Field 53
            If HistoricProperty.OwnerAddress.StreetSuffixID <> ThisProperty.OwnerAddress.StreetSuffixID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The value compared here is the owner suffix after its replacement. A 0 left in
                ' the edit compares as 203.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix, HistoricProperty.OwnerAddress.StreetSuffixID, ThisProperty.OwnerAddress.StreetSuffixID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.StreetSuffixID, ThisProperty.OwnerAddress.StreetSuffixID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            ' Owner address CountyID: 0 becomes 3255 before its comparison. The rule matches the
            ' property address step, but it changes only OwnerAddress.
            If ThisProperty.OwnerAddress.CountyID = 0 Then
                ThisProperty.OwnerAddress.CountyID = 3255
            End If

            'OwnerAddress...CountyID-Field 54
            If HistoricProperty.OwnerAddress.CountyID <> ThisProperty.OwnerAddress.CountyID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The value compared here is the owner CountyID after its replacement. A 0 left in
                ' the edit compares as 3255.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCounty)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCounty, HistoricProperty.OwnerAddress.CountyID, ThisProperty.OwnerAddress.CountyID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.CountyID, ThisProperty.OwnerAddress.CountyID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCounty)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            ' Owner address StateID: 0 becomes 60 before its comparison. As with the other
            ' replacements, ThisProperty keeps the new value.
            If ThisProperty.OwnerAddress.StateID = 0 Then
                ThisProperty.OwnerAddress.StateID = 60
            End If

            'OwnerAddress...StateID-Field 55
            If HistoricProperty.OwnerAddress.StateID <> ThisProperty.OwnerAddress.StateID Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' The value compared here is the owner StateID after its replacement. A 0 left in
                ' the edit compares as 60.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressState)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressState, HistoricProperty.OwnerAddress.StateID, ThisProperty.OwnerAddress.StateID, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.StateID, ThisProperty.OwnerAddress.StateID, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressState)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...Zip-Field 56
            If HistoricProperty.OwnerAddress.Zip <> ThisProperty.OwnerAddress.Zip Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Owner Zip is keyed as OwnerAddressZip. It is separate from the property address
                ' Zip row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressZip)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressZip, HistoricProperty.OwnerAddress.Zip, ThisProperty.OwnerAddress.Zip, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.Zip, ThisProperty.OwnerAddress.Zip, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressZip)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...City-Field 57
            If HistoricProperty.OwnerAddress.City <> ThisProperty.OwnerAddress.City Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Owner City follows the same rule. A match with the original removes any stored
                ' row.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCity)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCity, HistoricProperty.OwnerAddress.City, ThisProperty.OwnerAddress.City, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.City, ThisProperty.OwnerAddress.City, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCity)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...AddressPhone-Field 58
            If HistoricProperty.OwnerAddress.AddressPhone <> ThisProperty.OwnerAddress.AddressPhone Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' Owner AddressPhone is stored under OwnerAddressPhone. The owner address has no
                ' cell phone block in this method.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressPhone)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressPhone, HistoricProperty.OwnerAddress.AddressPhone, ThisProperty.OwnerAddress.AddressPhone, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.AddressPhone, ThisProperty.OwnerAddress.AddressPhone, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressPhone)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...CareOf  Field 60
            If HistoricProperty.OwnerAddress.CareOf <> ThisProperty.OwnerAddress.CareOf Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' CareOf exists only on the owner address here. Its row is handled like every
                ' other field.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCareOf)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCareOf, HistoricProperty.OwnerAddress.CareOf, ThisProperty.OwnerAddress.CareOf, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.CareOf, ThisProperty.OwnerAddress.CareOf, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCareOf)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

            'OwnerAddress...SameCheck  Field 64
            If HistoricProperty.OwnerAddress.SameChecked <> ThisProperty.OwnerAddress.SameChecked Then
                'Check to see if the value is in the database
                tmpAssessmentOverridesValues = New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                ' SameChecked is the last field visited. Its old and new values are passed to Add
                ' and Update like any other field. An exception here still leaves every earlier
                ' field already written.
                tmpAssessmentOverridesValues = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressSameChecked)

                If tmpAssessmentOverridesValues.AssessmentOverrideID Is Nothing Then
                    'Insert the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(Guid.NewGuid.ToString, ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressSameChecked, HistoricProperty.OwnerAddress.SameChecked, ThisProperty.OwnerAddress.SameChecked, ThisAssessment.TheInspector.InspectorName)
                Else
                    'Update the change in the database
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(tmpAssessmentOverridesValues.AssessmentOverrideID, HistoricProperty.OwnerAddress.SameChecked, ThisProperty.OwnerAddress.SameChecked, ThisAssessment.TheInspector.InspectorName)
                End If
            Else
                'See if this override exists in the database and delete it if it does; otherwise do nothing
                Dim xTmpAssessmentOverridesValuesForDelete As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
                xTmpAssessmentOverridesValuesForDelete = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressSameChecked)
                If xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID Is Nothing = False Then
                    BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(xTmpAssessmentOverridesValuesForDelete.AssessmentOverrideID)
                End If
            End If

        Catch ex As Exception
            'pass the exception on so the caller knows the save did not complete
            Throw
        End Try
    End Sub
#End Region

End Class
