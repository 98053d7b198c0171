' Keeps the assessment override rows in step with how the currently edited property differs from
' the historic copy of the same property. SaveAssessmentOverrides works through a fixed series of
' fields one after another: top-level property fields, the property address, the NFIP information,
' the adjustments and the owner address. For each field it compares HistoricProperty with
' ThisProperty. It then adds or updates an override row, keyed by ThisAssessment.AssessmentID and
' a numeric field code, or deletes that row once the values match again. HistoricProperty,
' ThisProperty, ThisAssessment and the inspector must all be loaded before this runs. The method
' also writes defaults into three ID fields of each address on ThisProperty.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports ZenveNor.ClsEnums
Imports Infragistics.Win.UltraWinToolbars


Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form
#Region "Methods"

    ''' <summary>
    ''' Every field section follows the same three-way rule. If the values differ and no override
    ''' exists, one is added under a new GUID. If the values differ and an override exists, it is
    ''' updated in place. If the values are equal and an override exists, it is deleted. The
    ''' comparison is always against HistoricProperty, never against the last save, so an override
    ''' holds the historic value and the latest value, not the chain of edits in between. No Try
    ''' block or transaction surrounds the calls. An exception in any lookup or write therefore ends
    ''' the method, leaving earlier sections written and later ones untouched.
    ''' </summary>
    Private Sub SaveAssessmentOverrides()
        'Go through each member of the property
        'If the member has changed from the value that was stored
        'in history record.
        'Then save to assessment override

        'Loop through all member of the property object to see which have changed
        'Store any members that have changed in the Assesment Override table


        '******************************************************************************************************************
        '  StoriesID
        If HistoricProperty.StoriesID <> ThisProperty.StoriesID Then
            ' Worked example: historic StoriesID 2 and current 3 reach this branch. With no
            ' existing row, an override is added with old value "2" and new value "3". If the user
            ' changes the value to 4 and saves again, the lookup finds that row and the update
            ' rewrites it to "2" and "4", so the historic value stays as the old value. Setting it
            ' back to 2 makes the values equal, and the Else branch deletes the row.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ' The field code here is the literal 2 rather than an enum member. The same literal
            ' appears in the add call and in the Else-branch lookup. All three must stay
            ' identical, or the lookup would miss the row that the add created and a second row
            ' would be added on the next save.
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, 2)

            ' This test assumes the lookup always returns an object, with AssessmentOverrideID
            ' left as Nothing when no row exists for this assessment and field code. If the lookup
            ' returned Nothing itself, reading AssessmentOverrideID would throw a
            ' NullReferenceException and stop the whole save at this field.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, 2, CStr(HistoricProperty.StoriesID), CStr(ThisProperty.StoriesID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(Me.HistoricProperty.StoriesID), CStr(ThisProperty.StoriesID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Reached only when historic and current StoriesID are equal. The lookup still runs on
            ' every save, so each section costs at least one database read even for fields that
            ' were never overridden.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, 2)
            ' An existing row here means an earlier save recorded a difference that has since been
            ' undone. Removing it keeps the override rows limited to fields that currently differ
            ' from history. The delete takes only the row ID and records no inspector name, unlike
            ' the add and update paths.
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  StructureUseID
        If HistoricProperty.StructureUseID <> ThisProperty.StructureUseID Then
            ' StructureUseID follows the StoriesID pattern. Both values go through CStr before
            ' being passed as the old and new values, so the row holds their text form, for
            ' example "5" rather than the number 5.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ' Uses the literal field code 3. If this number is changed, it must change in all
            ' three places in this section: this lookup, the add call and the Else-branch lookup.
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, 3)

            ' The add passes a freshly generated GUID string as the row's ID. The update path
            ' reuses ao2.AssessmentOverrideID, so repeated saves with a still-different
            ' StructureUseID keep rewriting one row instead of adding more, provided the lookup
            ' finds it.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, 3, CStr(HistoricProperty.StructureUseID), CStr(ThisProperty.StructureUseID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.StructureUseID), CStr(ThisProperty.StructureUseID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal values: any leftover override for code 3 is removed, so a StructureUseID that
            ' was changed and then reverted no longer counts as overridden.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, 3)
            ' The test uses IsNot Nothing, the inverse of the add branch. When no row exists there
            ' is nothing to delete, and the section makes no write at all.
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  QualityID
        If HistoricProperty.QualityID <> ThisProperty.QualityID Then
            ' From QualityID on, most field codes come from members of
            ' Windows.CALMEVIOWindowsFields instead of literals. The member named in this lookup
            ' must match the one in the add call and in the Else-branch lookup.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Quality)

            ' QualityID values are converted with CStr on both the add and update paths, so the
            ' historic and current IDs are stored as text in the same order: historic first,
            ' current second.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Quality, CStr(HistoricProperty.QualityID), CStr(ThisProperty.QualityID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.QualityID), CStr(ThisProperty.QualityID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' The lookup for the equal case repeats the query made in the other branch. Only one
            ' of the two branches runs per save, so each section performs exactly one lookup.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Quality)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property Parcel Number
        If HistoricProperty.ParcelNumber <> ThisProperty.ParcelNumber Then
            ' ParcelNumber is passed without CStr, unlike the ID fields above. If it is a string,
            ' VB's <> operator treats Nothing and an empty string as equal, so a change between
            ' those two is not recorded as a difference. Case sensitivity follows the project's
            ' Option Compare setting.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ParcelNumber)

            ' For a first-time difference, the new GUID string becomes the override's ID. The
            ' update path never issues a new ID, so the ID assigned here stays with this field's
            ' row until the Else branch deletes it.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ParcelNumber, HistoricProperty.ParcelNumber, ThisProperty.ParcelNumber, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ParcelNumber, ThisProperty.ParcelNumber, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' When the parcel numbers match again, the row found for the ParcelNumber field code
            ' is deleted. That makes the next difference start over as a new row with a new GUID.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ParcelNumber)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  LotNumber
        If HistoricProperty.LotNumber <> ThisProperty.LotNumber Then
            ' LotNumber is handled like ParcelNumber: compared and passed as-is, with the historic
            ' value written as the old value and the current value as the new one.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.LotNumber)

            ' A missing row leads to an add that carries the inspector name from
            ' ThisAssessment.TheInspector. TheInspector must therefore be loaded, or reading
            ' InspectorName throws before anything is written for this field.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.LotNumber, HistoricProperty.LotNumber, ThisProperty.LotNumber, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.LotNumber, ThisProperty.LotNumber, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal LotNumbers remove any stale override. The next difference then starts a fresh
            ' row instead of reusing the deleted one's ID.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.LotNumber)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Subdivision
        If HistoricProperty.Subdivision <> ThisProperty.Subdivision Then
            ' Subdivision is compared and stored without conversion, in the same order as the
            ' other text fields: historic value first, current value second.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Subdivision)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Subdivision, HistoricProperty.Subdivision, ThisProperty.Subdivision, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.Subdivision, ThisProperty.Subdivision, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' The delete for Subdivision runs only when a row is found. Repeated saves with
            ' matching values therefore do one read and no write each time.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Subdivision)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  YearOfConstruction
        If HistoricProperty.YearOfConstruction <> ThisProperty.YearOfConstruction Then
            ' YearOfConstruction is passed to the add and update calls without CStr, so whatever
            ' it holds goes straight into the old and new value parameters. Switching this section
            ' to CStr would change only how the value is written, not the comparison that decides
            ' whether a row is kept.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.YearOfConstruction)

            ' A difference with no existing row adds one. A difference with an existing row goes
            ' to the update, which rewrites the historic and current values and the inspector name
            ' on the row found by the lookup.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.YearOfConstruction, HistoricProperty.YearOfConstruction, ThisProperty.YearOfConstruction, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.YearOfConstruction, ThisProperty.YearOfConstruction, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' When YearOfConstruction matches history again, the override for its field code is
            ' dropped.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.YearOfConstruction)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Longitude
        If HistoricProperty.Longitude <> ThisProperty.Longitude Then
            ' Longitude and Latitude are separate sections with separate field codes. Moving a
            ' point along one axis only adds or updates one override. The other coordinate's
            ' override, if it exists and that coordinate now matches history, is deleted in its
            ' own section.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Longitude)

            ' The add passes the historic and current Longitude as they are, in the same order as
            ' every other section.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Longitude, HistoricProperty.Longitude, ThisProperty.Longitude, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.Longitude, ThisProperty.Longitude, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal Longitude values clear any override left by an earlier save in which the
            ' coordinate differed.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Longitude)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Latitude
        If HistoricProperty.Latitude <> ThisProperty.Latitude Then
            ' Latitude mirrors the Longitude section with its own field code. Edits to one
            ' coordinate never touch the other coordinate's row.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Latitude)

            ' Whether Latitude gets an add or an update depends only on whether a row already
            ' exists for this assessment and field code, not on how many times the value has
            ' changed before.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Latitude, HistoricProperty.Latitude, ThisProperty.Latitude, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.Latitude, ThisProperty.Latitude, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal Latitude values delete any leftover row for the Latitude field code.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Latitude)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Datum
        If HistoricProperty.Datum <> ThisProperty.Datum Then
            ' Datum has its own section and field code. A datum change without any coordinate
            ' change is recorded on its own, and a coordinate change leaves the Datum override
            ' alone.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Datum)

            ' No prior Datum override leads to an add under a new GUID. Otherwise the update
            ' rewrites the existing row, keeping historic Datum as the old value.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Datum, HistoricProperty.Datum, ThisProperty.Datum, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.Datum, ThisProperty.Datum, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' A Datum that matches history again loses its override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.Datum)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  FloorElevation
        If HistoricProperty.FloorElevation <> ThisProperty.FloorElevation Then
            ' FloorElevation is passed without conversion into the old and new value parameters,
            ' in the same historic-then-current order.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.FloorElevation)

            ' The update path overwrites the old value with the historic FloorElevation again. So
            ' even after several saves, the old value on the row is the historic one and not an
            ' intermediate edit.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.FloorElevation, HistoricProperty.FloorElevation, ThisProperty.FloorElevation, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.FloorElevation, ThisProperty.FloorElevation, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal FloorElevation values remove any previous override for this field.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.FloorElevation)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  ResidenceInformation
        If HistoricProperty.ResidenceInformation <> ThisProperty.ResidenceInformation Then
            ' ResidenceInformation is compared and stored as-is, like the other text fields in the
            ' top-level property section.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceInformation)

            ' As elsewhere, the add and update calls receive identical value arguments. The only
            ' difference between them is whether a new GUID or the existing row ID identifies the
            ' row.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceInformation, HistoricProperty.ResidenceInformation, ThisProperty.ResidenceInformation, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ResidenceInformation, ThisProperty.ResidenceInformation, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' When ResidenceInformation matches again, the last top-level property override is
            ' cleared before the address sections begin.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.ResidenceInformation)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property Address
        '******************************************************************************************************************
        '  Property FirstName
        If HistoricProperty.ThePropertyAddress.FirstName <> ThisProperty.ThePropertyAddress.FirstName Then
            ' From here on, the comparisons go through ThePropertyAddress on both objects. Both
            ' HistoricProperty and ThisProperty must have a non-Nothing address object before the
            ' method runs, or the comparison throws and no later section is processed.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressFirstName)

            ' The first and last names of the property address each have their own field code, so
            ' changing one name part records only that part.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressFirstName, HistoricProperty.ThePropertyAddress.FirstName, ThisProperty.ThePropertyAddress.FirstName, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.FirstName, ThisProperty.ThePropertyAddress.FirstName, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' A matching first name deletes any override left by an earlier save.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressFirstName)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property LastName
        If HistoricProperty.ThePropertyAddress.LastName <> ThisProperty.ThePropertyAddress.LastName Then
            ' LastName follows FirstName: compared as-is, with the historic value stored as the
            ' old value.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressLastName)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressLastName, HistoricProperty.ThePropertyAddress.LastName, ThisProperty.ThePropertyAddress.LastName, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.LastName, ThisProperty.ThePropertyAddress.LastName, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal last names clear the override for the last-name field code of the property
            ' address.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressLastName)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property AddressLine1
        If HistoricProperty.ThePropertyAddress.AddressLine1 <> ThisProperty.ThePropertyAddress.AddressLine1 Then
            ' AddressLine1 and AddressLine2 are tracked separately. Moving text from one line to
            ' the other records overrides on both, because each line is compared to its own
            ' historic value.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1)

            ' A first difference on AddressLine1 adds a row. Later saves with a still-different
            ' line update that row in place.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1, HistoricProperty.ThePropertyAddress.AddressLine1, ThisProperty.ThePropertyAddress.AddressLine1, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.AddressLine1, ThisProperty.ThePropertyAddress.AddressLine1, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' When AddressLine1 matches history again, its override is deleted.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine1)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property AddressLine2
        If HistoricProperty.ThePropertyAddress.AddressLine2 <> ThisProperty.ThePropertyAddress.AddressLine2 Then
            ' AddressLine2 uses its own field code. An override on it is independent of
            ' AddressLine1's row.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2, HistoricProperty.ThePropertyAddress.AddressLine2, ThisProperty.ThePropertyAddress.AddressLine2, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.AddressLine2, ThisProperty.ThePropertyAddress.AddressLine2, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' A matching AddressLine2 deletes any stale override for this line.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressAddressLine2)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property StreetSuffixID
        If ThisProperty.ThePropertyAddress.StreetSuffixID = 0 Then
            ' When the current property address has StreetSuffixID 0, the value 203 is written
            ' into ThisProperty before the comparison. This changes the in-memory property as a
            ' side effect of saving. Only the current side is adjusted; HistoricProperty is never
            ' changed.
            ThisProperty.ThePropertyAddress.StreetSuffixID = 203
        End If
        ' Worked example: historic 203 and current 0. The line above turns the current value into
        ' 203, the values match, and the Else branch deletes any override for this field. With
        ' historic 0 and current 0, the current value becomes 203, and the mismatch records old
        ' "0" and new "203".
        If HistoricProperty.ThePropertyAddress.StreetSuffixID <> ThisProperty.ThePropertyAddress.StreetSuffixID Then
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix)

            ' Both suffix IDs go through CStr, so the substituted value is stored as text too, for
            ' example "203".
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix, CStr(HistoricProperty.ThePropertyAddress.StreetSuffixID), CStr(ThisProperty.ThePropertyAddress.StreetSuffixID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.ThePropertyAddress.StreetSuffixID), CStr(ThisProperty.ThePropertyAddress.StreetSuffixID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' This branch is also reached when a current value of 0 was replaced by a value equal
            ' to the historic one. So a blank suffix on the form can remove an existing override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressStreetSuffix)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property CountyID
        If ThisProperty.ThePropertyAddress.CountyID = 0 Then
            ' A current CountyID of 0 becomes 3255 before comparing. As with the suffix, this
            ' writes into ThisProperty and leaves HistoricProperty unchanged.
            ThisProperty.ThePropertyAddress.CountyID = 3255
        End If
        ' Worked example: historic 3255 and current 0 end up equal after the substitution, so no
        ' override is kept. Historic 12 and current 0 end up as 12 against 3255, so an override is
        ' added or updated with old "12" and new "3255".
        If HistoricProperty.ThePropertyAddress.CountyID <> ThisProperty.ThePropertyAddress.CountyID Then
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCounty)

            ' CountyIDs are converted with CStr on both the add and update paths, so the value
            ' saved is the text of the ID after the substitution.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCounty, CStr(HistoricProperty.ThePropertyAddress.CountyID), CStr(ThisProperty.ThePropertyAddress.CountyID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.ThePropertyAddress.CountyID), CStr(ThisProperty.ThePropertyAddress.CountyID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal CountyIDs after the substitution remove any existing override for the property
            ' county.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCounty)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property StateID
        If ThisProperty.ThePropertyAddress.StateID = 0 Then
            ' A current StateID of 0 becomes 60 before comparing, by the same rule as the suffix
            ' and county above.
            ThisProperty.ThePropertyAddress.StateID = 60
        End If
        ' Worked example: historic 60 and current 0 become equal, so any existing override is
        ' deleted. Historic 0 and current 0 become 0 against 60, so an override with old "0" and
        ' new "60" is written even though the user entered nothing.
        If HistoricProperty.ThePropertyAddress.StateID <> ThisProperty.ThePropertyAddress.StateID Then
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressState)

            ' The add stores both StateIDs as text via CStr under a new GUID.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressState, CStr(HistoricProperty.ThePropertyAddress.StateID), CStr(ThisProperty.ThePropertyAddress.StateID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.ThePropertyAddress.StateID), CStr(ThisProperty.ThePropertyAddress.StateID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal state IDs clear the property-address state override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressState)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property Zip
        If HistoricProperty.ThePropertyAddress.Zip <> ThisProperty.ThePropertyAddress.Zip Then
            ' Zip is compared and stored as-is. Any formatting difference, such as an added suffix
            ' or extra spaces, counts as a change here.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressZip)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressZip, HistoricProperty.ThePropertyAddress.Zip, ThisProperty.ThePropertyAddress.Zip, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.Zip, ThisProperty.ThePropertyAddress.Zip, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal Zip values delete any stale override for the property Zip.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressZip)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property City
        If HistoricProperty.ThePropertyAddress.City <> ThisProperty.ThePropertyAddress.City Then
            ' City is handled like the other text fields of the property address, with its own
            ' field code.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCity)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCity, HistoricProperty.ThePropertyAddress.City, ThisProperty.ThePropertyAddress.City, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.City, ThisProperty.ThePropertyAddress.City, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' When City matches again, its override row is removed.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCity)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property AddressPhone
        If HistoricProperty.ThePropertyAddress.AddressPhone <> ThisProperty.ThePropertyAddress.AddressPhone Then
            ' AddressPhone and CellPhone have separate field codes, so a number moved from one to
            ' the other produces two overrides.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressPhone)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressPhone, HistoricProperty.ThePropertyAddress.AddressPhone, ThisProperty.ThePropertyAddress.AddressPhone, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.AddressPhone, ThisProperty.ThePropertyAddress.AddressPhone, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal AddressPhone values clear the override for the address phone.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressPhone)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Property CellPhone
        If HistoricProperty.ThePropertyAddress.CellPhone <> ThisProperty.ThePropertyAddress.CellPhone Then
            ' CellPhone is compared and stored as-is. It is the last property-address field before
            ' the NFIP sections.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCellPhone)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCellPhone, HistoricProperty.ThePropertyAddress.CellPhone, ThisProperty.ThePropertyAddress.CellPhone, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.ThePropertyAddress.CellPhone, ThisProperty.ThePropertyAddress.CellPhone, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal CellPhone values delete any previous override for it.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.PropertyAddressCellPhone)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If

        '******************************************************************************************************************
        '  NFIP FloodWayID
        If HistoricProperty.NFIPInfo.FloodWayID <> ThisProperty.NFIPInfo.FloodWayID Then
            ' The NFIP sections read NFIPInfo on both property objects, which must therefore be
            ' non-Nothing. FloodWayID and FirmZoneID are converted with CStr; the other NFIP
            ' values are passed as they are.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFloodwayID)

            ' A first FloodWayID difference adds a row with both IDs as text. Later saves with a
            ' still-different value update that row instead.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFloodwayID, CStr(HistoricProperty.NFIPInfo.FloodWayID), CStr(ThisProperty.NFIPInfo.FloodWayID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.NFIPInfo.FloodWayID), CStr(ThisProperty.NFIPInfo.FloodWayID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal FloodWayIDs remove any override for the NFIP floodway field.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFloodwayID)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  NFIP FirmZoneID
        If HistoricProperty.NFIPInfo.FirmZoneID <> ThisProperty.NFIPInfo.FirmZoneID Then
            ' FirmZoneID uses CStr like FloodWayID, and its own field code keeps its override
            ' separate from the floodway one.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmZoneID)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmZoneID, CStr(HistoricProperty.NFIPInfo.FirmZoneID), CStr(ThisProperty.NFIPInfo.FirmZoneID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.NFIPInfo.FirmZoneID), CStr(ThisProperty.NFIPInfo.FirmZoneID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching FirmZoneIDs delete any previous override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmZoneID)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  NFIP NFIP FirmPanelNumber
        If HistoricProperty.NFIPInfo.FirmPanelNumber <> ThisProperty.NFIPInfo.FirmPanelNumber Then
            ' FirmPanelNumber is compared and stored without conversion, historic value first.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber, HistoricProperty.NFIPInfo.FirmPanelNumber, ThisProperty.NFIPInfo.FirmPanelNumber, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.NFIPInfo.FirmPanelNumber, ThisProperty.NFIPInfo.FirmPanelNumber, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal panel numbers clear the stale override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelNumber)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  NFIP NFIP FirmPanelDate
        If HistoricProperty.NFIPInfo.FirmPanelDate <> ThisProperty.NFIPInfo.FirmPanelDate Then
            ' FirmPanelDate is compared and passed without conversion. If it is a string, the
            ' stored text is exactly what the property holds; no date formatting is applied here.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate, HistoricProperty.NFIPInfo.FirmPanelDate, ThisProperty.NFIPInfo.FirmPanelDate, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.NFIPInfo.FirmPanelDate, ThisProperty.NFIPInfo.FirmPanelDate, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal panel dates remove any override for this field code.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPFirmPanelDate)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  NFIP NFIP BaseFloodElevation
        If HistoricProperty.NFIPInfo.BaseFloodElevation <> ThisProperty.NFIPInfo.BaseFloodElevation Then
            ' BaseFloodElevation is passed as-is into the old and new value parameters.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation, HistoricProperty.NFIPInfo.BaseFloodElevation, ThisProperty.NFIPInfo.BaseFloodElevation, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.NFIPInfo.BaseFloodElevation, ThisProperty.NFIPInfo.BaseFloodElevation, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' When BaseFloodElevation matches history, its override is deleted.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPBaseFloodElevation)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  NFIP NFIP Suffix

        If HistoricProperty.NFIPInfo.Suffix <> ThisProperty.NFIPInfo.Suffix Then
            ' Suffix here belongs to NFIPInfo and has its own NFIP field code. It is unrelated to
            ' the street suffix sections, which use address field codes.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPSuffix)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPSuffix, HistoricProperty.NFIPInfo.Suffix, ThisProperty.NFIPInfo.Suffix, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.NFIPInfo.Suffix, ThisProperty.NFIPInfo.Suffix, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal NFIP suffix values clear any override for it.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPSuffix)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If

        '******************************************************************************************************************
        '  NFIP NFIP CommunityName
        If HistoricProperty.NFIPInfo.CommunityName <> ThisProperty.NFIPInfo.CommunityName Then
            ' CommunityName and CommunityNameID each have their own field code. Changing one
            ' without the other produces one override; changing both produces two rows.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityName)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityName, HistoricProperty.NFIPInfo.CommunityName, ThisProperty.NFIPInfo.CommunityName, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.NFIPInfo.CommunityName, ThisProperty.NFIPInfo.CommunityName, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching community names remove the override for the name field.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityName)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  NFIP NFIP CommunityNameID
        If HistoricProperty.NFIPInfo.CommunityNameID <> ThisProperty.NFIPInfo.CommunityNameID Then
            ' CommunityNameID is passed without CStr, unlike the other ID fields. Whatever it
            ' holds goes directly to the old and new value parameters.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityNameID)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityNameID, HistoricProperty.NFIPInfo.CommunityNameID, ThisProperty.NFIPInfo.CommunityNameID, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.NFIPInfo.CommunityNameID, ThisProperty.NFIPInfo.CommunityNameID, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal CommunityNameIDs delete any override, ending the NFIP sections.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.NFIPCommunityNameID)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Adjustments
        '******************************************************************************************************************
        '  TheAdjustments.FoundationID
        If HistoricProperty.TheAdjustments.FoundationID <> ThisProperty.TheAdjustments.FoundationID Then
            ' The adjustment sections read TheAdjustments on both property objects, and each ID is
            ' converted with CStr before storage. FoundationID, RoofingID, SuperstructureID and
            ' HVACID use enum field codes.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsFoundation)

            ' A first difference in FoundationID adds an override holding both IDs as text.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsFoundation, CStr(HistoricProperty.TheAdjustments.FoundationID), CStr(ThisProperty.TheAdjustments.FoundationID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.TheAdjustments.FoundationID), CStr(ThisProperty.TheAdjustments.FoundationID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal FoundationIDs remove any previous override for the foundation field.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsFoundation)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  TheAdjustments.RoofingID
        If HistoricProperty.TheAdjustments.RoofingID <> ThisProperty.TheAdjustments.RoofingID Then
            ' RoofingID follows the same rule with its own enum field code.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsRoofing)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsRoofing, CStr(HistoricProperty.TheAdjustments.RoofingID), CStr(ThisProperty.TheAdjustments.RoofingID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.TheAdjustments.RoofingID), CStr(ThisProperty.TheAdjustments.RoofingID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching RoofingIDs clear the roofing override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsRoofing)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  TheAdjustments.SuperstructureID
        If HistoricProperty.TheAdjustments.SuperstructureID <> ThisProperty.TheAdjustments.SuperstructureID Then
            ' SuperstructureID is compared and stored with CStr, in historic-then-current order.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure, CStr(HistoricProperty.TheAdjustments.SuperstructureID), CStr(ThisProperty.TheAdjustments.SuperstructureID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.TheAdjustments.SuperstructureID), CStr(ThisProperty.TheAdjustments.SuperstructureID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal SuperstructureIDs delete any stale override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsSuperstructure)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  TheAdjustments.HVACID
        If HistoricProperty.TheAdjustments.HVACID <> ThisProperty.TheAdjustments.HVACID Then
            ' HVACID uses the enum field code for HVAC in all three calls of this section.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsHVAC)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsHVAC, CStr(HistoricProperty.TheAdjustments.HVACID), CStr(ThisProperty.TheAdjustments.HVACID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.TheAdjustments.HVACID), CStr(ThisProperty.TheAdjustments.HVACID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching HVACIDs remove the HVAC override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.AdjustmentsHVAC)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  TheAdjustments.SprinklerID
        If HistoricProperty.TheAdjustments.SprinklerID <> ThisProperty.TheAdjustments.SprinklerID Then
            ' SprinklerID uses the literal field code 40 instead of an enum member, like the
            ' StoriesID and StructureUseID sections. The literal must be identical in the lookup,
            ' the add and the Else-branch lookup.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, 40)

            ' For a new difference, the literal 40 is stored with the row, so later lookups for 40
            ' find it and update it.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, 40, CStr(HistoricProperty.TheAdjustments.SprinklerID), CStr(ThisProperty.TheAdjustments.SprinklerID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.TheAdjustments.SprinklerID), CStr(ThisProperty.TheAdjustments.SprinklerID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' The delete path looks up 40 again. Changing the literal here alone would leave old
            ' rows under the previous code.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, 40)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  TheAdjustments.ConveyanceID
        If HistoricProperty.TheAdjustments.ConveyanceID <> ThisProperty.TheAdjustments.ConveyanceID Then
            ' ConveyanceID uses the literal field code 41, with the same rule that all three uses
            ' in this section must agree.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, 41)

            ' CStr turns both ConveyanceIDs into text before the add or update.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, 41, CStr(HistoricProperty.TheAdjustments.ConveyanceID), CStr(ThisProperty.TheAdjustments.ConveyanceID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.TheAdjustments.ConveyanceID), CStr(ThisProperty.TheAdjustments.ConveyanceID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal ConveyanceIDs remove any override stored under code 41.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, 41)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  Owner Address
        '******************************************************************************************************************
        '  OwnerAddress FirstName
        If HistoricProperty.OwnerAddress.FirstName <> ThisProperty.OwnerAddress.FirstName Then
            ' The owner-address sections use their own OwnerAddress field codes, separate from the
            ' property-address codes. The same name change on both addresses produces two
            ' independent rows. OwnerAddress must be non-Nothing on both property objects.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressFirstName)

            ' The owner first name is compared and stored as-is, historic value first.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressFirstName, HistoricProperty.OwnerAddress.FirstName, ThisProperty.OwnerAddress.FirstName, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.OwnerAddress.FirstName, ThisProperty.OwnerAddress.FirstName, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal owner first names delete any stale override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressFirstName)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress LastName
        If HistoricProperty.OwnerAddress.LastName <> ThisProperty.OwnerAddress.LastName Then
            ' The owner last name follows the owner first name, with its own field code.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressLastName)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressLastName, HistoricProperty.OwnerAddress.LastName, ThisProperty.OwnerAddress.LastName, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.OwnerAddress.LastName, ThisProperty.OwnerAddress.LastName, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching owner last names remove that override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressLastName)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress AddressLine1
        If HistoricProperty.OwnerAddress.AddressLine1 <> ThisProperty.OwnerAddress.AddressLine1 Then
            ' Owner AddressLine1 and AddressLine2 are tracked separately, as on the property
            ' address.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1, HistoricProperty.OwnerAddress.AddressLine1, ThisProperty.OwnerAddress.AddressLine1, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.OwnerAddress.AddressLine1, ThisProperty.OwnerAddress.AddressLine1, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal owner AddressLine1 values clear the override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine1)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress AddressLine2
        If HistoricProperty.OwnerAddress.AddressLine2 <> ThisProperty.OwnerAddress.AddressLine2 Then
            ' Owner AddressLine2 has its own field code and row.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2, HistoricProperty.OwnerAddress.AddressLine2, ThisProperty.OwnerAddress.AddressLine2, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.OwnerAddress.AddressLine2, ThisProperty.OwnerAddress.AddressLine2, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching owner AddressLine2 values delete any override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressAddressLine2)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress StreetSuffixID
        If ThisProperty.OwnerAddress.StreetSuffixID = 0 Then
            ' The owner address gets the same default as the property address: a current
            ' StreetSuffixID of 0 becomes 203, written into ThisProperty.OwnerAddress before the
            ' comparison.
            ThisProperty.OwnerAddress.StreetSuffixID = 203
        End If
        ' Worked example: historic 0 and current 0 become 0 against 203, so an override with old
        ' "0" and new "203" is recorded. Historic 203 and current 0 become equal, and any owner
        ' suffix override is deleted.
        If HistoricProperty.OwnerAddress.StreetSuffixID <> ThisProperty.OwnerAddress.StreetSuffixID Then
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix)

            ' Both owner suffix IDs are stored as text through CStr.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix, CStr(HistoricProperty.OwnerAddress.StreetSuffixID), CStr(ThisProperty.OwnerAddress.StreetSuffixID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.OwnerAddress.StreetSuffixID), CStr(ThisProperty.OwnerAddress.StreetSuffixID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal owner suffix IDs, including those made equal by the substitution, remove the
            ' override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressStreetSuffix)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress CountyID
        If ThisProperty.OwnerAddress.CountyID = 0 Then
            ' A current owner CountyID of 0 becomes 3255, matching the property-address rule.
            ThisProperty.OwnerAddress.CountyID = 3255
        End If
        ' After the substitution, the historic owner CountyID is compared with the possibly
        ' replaced current one. Historic 3255 and current 0 therefore count as unchanged.
        If HistoricProperty.OwnerAddress.CountyID <> ThisProperty.OwnerAddress.CountyID Then
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCounty)

            ' The owner county override stores both IDs as text under the owner-county field code.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCounty, CStr(HistoricProperty.OwnerAddress.CountyID), CStr(ThisProperty.OwnerAddress.CountyID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.OwnerAddress.CountyID), CStr(ThisProperty.OwnerAddress.CountyID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching owner county IDs clear the override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCounty)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress StateID
        If ThisProperty.OwnerAddress.StateID = 0 Then
            ' A current owner StateID of 0 becomes 60 before comparing, as on the property
            ' address.
            ThisProperty.OwnerAddress.StateID = 60
        End If
        ' Worked example: historic 45 and current 0 become 45 against 60, so an override with old
        ' "45" and new "60" is added or updated.
        If HistoricProperty.OwnerAddress.StateID <> ThisProperty.OwnerAddress.StateID Then
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressState)

            ' Owner StateIDs are converted with CStr on both the add and update paths.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressState, CStr(HistoricProperty.OwnerAddress.StateID), CStr(ThisProperty.OwnerAddress.StateID), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.OwnerAddress.StateID), CStr(ThisProperty.OwnerAddress.StateID), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal owner StateIDs remove the override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressState)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress Zip
        If HistoricProperty.OwnerAddress.Zip <> ThisProperty.OwnerAddress.Zip Then
            ' The owner Zip is compared and stored as-is.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressZip)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressZip, HistoricProperty.OwnerAddress.Zip, ThisProperty.OwnerAddress.Zip, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.OwnerAddress.Zip, ThisProperty.OwnerAddress.Zip, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching owner Zip values delete the override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressZip)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress City
        If HistoricProperty.OwnerAddress.City <> ThisProperty.OwnerAddress.City Then
            ' The owner City has its own field code, separate from the property City.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCity)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCity, HistoricProperty.OwnerAddress.City, ThisProperty.OwnerAddress.City, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.OwnerAddress.City, ThisProperty.OwnerAddress.City, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal owner cities clear the override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCity)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress AddressPhone
        If HistoricProperty.OwnerAddress.AddressPhone <> ThisProperty.OwnerAddress.AddressPhone Then
            ' The owner AddressPhone is compared and stored as-is under the owner phone field
            ' code.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressPhone)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressPhone, HistoricProperty.OwnerAddress.AddressPhone, ThisProperty.OwnerAddress.AddressPhone, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.OwnerAddress.AddressPhone, ThisProperty.OwnerAddress.AddressPhone, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Matching owner phone values remove the override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressPhone)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress CareOf
        If HistoricProperty.OwnerAddress.CareOf <> ThisProperty.OwnerAddress.CareOf Then
            ' CareOf is compared and stored as-is; among the address sections in this method, it
            ' appears only on the owner address.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCareOf)

            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCareOf, HistoricProperty.OwnerAddress.CareOf, ThisProperty.OwnerAddress.CareOf, Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, HistoricProperty.OwnerAddress.CareOf, ThisProperty.OwnerAddress.CareOf, Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' Equal CareOf values delete any stale override.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressCareOf)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


        '******************************************************************************************************************
        '  OwnerAddress SameChecked - Is Property & Owner the same
        If HistoricProperty.OwnerAddress.SameChecked <> ThisProperty.OwnerAddress.SameChecked Then
            ' SameChecked goes through CStr. If it is a Boolean, the stored values are the text
            ' "True" and "False". This section only records that the flag differs. The
            ' owner-address fields above are compared on their own values, whatever the flag says.
            Dim ao2 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao2 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressSameChecked)

            ' A first change of the flag adds a row. Toggling it again while it still differs from
            ' history updates the same row.
            If ao2.AssessmentOverrideID Is Nothing Then
                'Add Assessment Override to the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.AddAssessmentOverride(System.Guid.NewGuid().ToString, Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressSameChecked, CStr(HistoricProperty.OwnerAddress.SameChecked), CStr(ThisProperty.OwnerAddress.SameChecked), Me.ThisAssessment.TheInspector.InspectorName)

            Else
                'Update Assessment Override
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.UpdateAssessmentOverride(ao2.AssessmentOverrideID, CStr(HistoricProperty.OwnerAddress.SameChecked), CStr(ThisProperty.OwnerAddress.SameChecked), Me.ThisAssessment.TheInspector.InspectorName)

            End If

        Else
            ' This is the last section. Once it finishes, each field handled above has an override
            ' row only if its value currently differs from history, as far as these writes go.
            Dim ao3 As New BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride
            ao3 = BELMETEC.CALMEVIO.BELMETEC.AssessmentOverride.getAssessmentOverrideForSingleField(Me.ThisAssessment.AssessmentID, Windows.CALMEVIOWindowsFields.OwnerAddressSameChecked)
            If ao3.AssessmentOverrideID IsNot Nothing Then
                'Wasteful Delete Assessment Override from the DB
                BELMETEC.CALMEVIO.BELMETEC.AssessmentOverrideDB.DeleteAssessmentOverride(ao3.AssessmentOverrideID)
            End If
        End If


    End Sub 'Saves the current value of the property, only if it has changed compared to the historic value


#End Region

End Class
