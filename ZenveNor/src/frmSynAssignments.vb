' Lets a field inspector download their assignments from the server database into the local one,
' and shows the local statuses waiting to go up. On load, bcgWorker1 reads those pending statuses
' and buildData puts them into theData as a two-table dataset for the grid. Button2 then starts
' bcgWorker2. It copies each server assignment with its property, custom fields, statuses and
' assessment previews, and finally calls SynStatuses, which pushes the statuses listed in theData
' to the server. So theData must be filled by the first worker before the second runs. Both
' workers disable the form while they run.
Imports BELMETEC.CALMEVIO.BELMETEC

Public Class frmSynAssignments
    ''' <summary>
    ''' Closes a processing popup that is still showing when the form goes away. If no popup was
    ''' ever created, the exception from reading Visible is swallowed. The status bar is refreshed
    ''' either way.
    ''' </summary>
    Private Sub frmSynAssignments_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            If popup.Visible Then
                popup.Close()
            End If
        Catch ex As Exception

        End Try
        frmMDIParent.loadStatusBar()
    End Sub
    Private OriginalFileLocation As String
    Private ServerDataBase As New DataBaseInfo
    Private ServerInspector As New FieldInspector
    ''' <summary>
    ''' Replaced in Load by the inspector held by frmMDIParent, whose FieldInspectorID selects the
    ''' assignments to download.
    ''' </summary>
    Private thisInspector As New FieldInspector
    Private theMessage As frmMessage
    Private guidForToolStrip As String
    Dim popup As frmProcessing
    ''' <summary>
    ''' Screen position reused by both workers' processing popups.
    ''' </summary>
    Private thePoint As New Point
    Private allStatuses As AssignmentStatusCollection = New AssignmentStatusCollection
    ''' <summary>
    ''' Filled once by buildData on the UI thread and read later by SynStatuses on the bcgWorker2
    ''' thread. If bcgWorker1 failed, it holds no tables.
    ''' </summary>
    Private theData As System.Data.DataSet = New DataSet
    Private Sub frmSynAssignments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        guidForToolStrip = System.Guid.NewGuid.ToString
        ' Joins the type name, a fresh GUID and a caption with colons, so each open instance of
        ' this form gets a distinct Name.
        Me.Name = "frmSynAssignments" & ":" & guidForToolStrip & ":" & "Synchronize Assignments"

        frmMDIParent.loadStatusBar()

        thisInspector = frmMDIParent.theFieldInspector

        ' With no server login, Button2 is disabled and the pending statuses are never loaded, so
        ' SynStatuses cannot run from this instance.
        If doLoadChecks() = False Then
            Me.Button2.Enabled = False
        Else
            Call loadReturnData()
        End If

    End Sub

    Private Function doLoadChecks() As Boolean
        Dim doLoad As Boolean = True
        ' An empty server connection string is taken to mean the user has not logged in. The
        ' message box blocks until dismissed, and False is returned.
        If frmMDIParent.theDataBase.ServerConnectionString.Length < 1 Then

            theMessage = New frmMessage
            theMessage.BannerText = "Synchronize Assignments"
            theMessage.theMessage = "You must Login first."
            theMessage.ShowDialog()

            doLoad = False


            Try

                doLoad = False
            Catch ex As Exception
                Dim nvc As New System.Collections.Specialized.NameValueCollection()

                nvc.Add("Form Name", Me.Name)
                nvc.Add("Date / Time", Now)
                nvc.Add("Stack Trace", ex.StackTrace)
                nvc.Add("The Source", ex.Source)

                ErrorWriter.Publish(ex, nvc)
            End Try

        End If
        Return doLoad
    End Function

    '***********************************************************************************************
    '*** Synchronize Assignments - Status
    '***********************************************************************************************
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        popup = New frmProcessing
        theMessage = New frmMessage

        If bcgWorker2.IsBusy = True Then
            bcgWorker2.CancelAsync()
            theMessage.BannerText = "Set Server Database Location"
            theMessage.theMessage = "Please try again ..."

        Else

            Dim screenPoint = frmMDIParent.PointToScreen(New Point(0, 0))
            ' Centres a 300 by 300 area on the MDI parent in screen coordinates. For a parent at
            ' screen (100, 50) sized 1000 by 800, x = 100 + 500 - 150 = 450 and y = 50 + 400 - 150
            ' = 300. The division gives a Double, so an odd width yields a .5 that is rounded when
            ' stored in thePoint.
            Dim x = screenPoint.X + (frmMDIParent.Width / 2) - 150
            Dim y = screenPoint.Y + (frmMDIParent.Height / 2) - 150
            thePoint.X = x
            thePoint.Y = y

            popup = New frmProcessing()
            popup.Parent = Nothing
            popup.TopLevel = True
            popup.BannerText = "Synchronizing Assignments..."
            popup.Show()
            ' The location is applied after Show, once the popup exists as a top-level window.
            popup.Location = thePoint

            ' Blocks a second click while the worker runs. The bcgWorker2 completion enables the
            ' form again only to close it, as a disabled form ignores Close.
            Me.Enabled = False

            ' The form stays disabled until bcgWorker2_RunWorkerCompleted runs on the UI thread.
            bcgWorker2.RunWorkerAsync()

        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. A failure for a single assignment is kept for the result and the
    ''' loop goes on, so theCount only counts assignments that got through the status updates. A
    ''' failure fetching the assignment list or in SynStatuses lands in the outer Catch. Either is
    ''' reported through the result.
    ''' </summary>
    Private Sub bcgWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker2.DoWork

        Dim theCount As Integer
        ' Holds the most recent failure only; a later per-assignment failure, or one thrown by
        ' SynStatuses, replaces an earlier one.
        Dim ex As System.Exception = Nothing
        Dim exBlank As String = ""
        Try

            Dim theAssignments As New AssignmentCollection
            Dim existingProperty As TheProperty
            Dim theOwner As TheProperty

            theAssignments = Assignment.getAllAssignments_InspectorIDFromServer(thisInspector.FieldInspectorID)
            For Each anAssignment As Assignment In theAssignments

                Try


                    theOwner = New TheProperty
                    ' The server copy of the property is used directly, and the instance created
                    ' just above is discarded.
                    theOwner = anAssignment.wProperty

                    ' Stamps the property ID onto its owner address, property address and
                    ' square-foot parts before they are written locally.
                    theOwner.OwnerAddress.ThePropertyID = theOwner.ThePropertyID
                    theOwner.ThePropertyAddress.ThePropertyID = theOwner.ThePropertyID
                    theOwner.TheSquareFoot.PropertyID = theOwner.ThePropertyID
                    existingProperty = New TheProperty
                    existingProperty = TheProperty.getTheProperty(theOwner.ThePropertyID)
                    ' A lookup that comes back with no ID means the property is not in the local
                    ' database yet. It is added together with its custom fields. An existing
                    ' property is only updated.
                    If existingProperty.ThePropertyID Is Nothing Then

                        TheProperty.AddBasePropertyInfo(theOwner)

                        'deal with custom fields.
                        Dim theCustomFields As New CustomFieldCollection
                        theCustomFields = CustomField.GetCustomFieldsForPropertyFromMyServer(theOwner.ThePropertyID)
                        For Each aCustomField As CustomField In theCustomFields
                            Dim thisCustomField As New CustomField
                            ' A custom field definition is added only when the local lookup finds
                            ' none, but the link to this property is added every time.
                            thisCustomField = CustomFieldDB.GetCustomField(aCustomField.CustomFieldID)
                            'just to be paranoid, cf might exist in local database.
                            If thisCustomField.CustomFieldID Is Nothing Then
                                CustomField.AddCustomField(aCustomField.CustomFieldID, aCustomField.CustomField, aCustomField.OriginalDatabaseID, aCustomField.IsDefault, aCustomField.IsUnique)
                            End If
                            'add link to this property
                            CustomField.AddCustomFieldForProperty(aCustomField, anAssignment.wProperty.ThePropertyID)
                        Next
                    Else
                        ' The server copy wins only when it was modified strictly later; on an
                        ' equal or older date, the local property is left as it is.
                        If theOwner.DateOfModification > existingProperty.DateOfModification Then

                            TheProperty.UpdateProperty(theOwner, Nothing)

                        End If
                    End If

                    'add assignment
                    AssignmentDB.AddNewAssignmentLocal(anAssignment.AssignmentID, anAssignment.FieldInspectorID, _
                                         anAssignment.wProperty.ThePropertyID, anAssignment.DataBaseID, anAssignment.LocalAssignmentID)

                    'Add statuses
                    Dim theStatuses As New AssignmentStatusCollection

                    ' Every server status for the assignment is copied locally before the status
                    ' is set on both sides.
                    theStatuses = AssignmentStatusDB.getAllStatuses_AssignmentFromServer(anAssignment.AssignmentID)
                    For Each aStatus As AssignmentStatus In theStatuses

                        AssignmentStatusDB.AddSynStatuses(aStatus)

                    Next
                    ' The same two values, 3 and 2, are written locally and to the server.
                    ' Round-tripping Date.Now through a string drops the fractions of a second.
                    AssignmentStatusDB.updateStatusToLocal(anAssignment.AssignmentID, 3, _
                                                    2, _
                                                    CDate(Date.Now.ToString), True)

                    AssignmentStatusDB.updateStatusToMyServer(anAssignment.AssignmentID, 3, _
                                                    2, _
                                                    CDate(Date.Now.ToString), True)
                    ' Counted before the previews are copied, so a failure among the assessments
                    ' below does not lower theCount.
                    theCount += 1
                    'fix previews

                    Dim theAssessments As New AssessmentCollection
                    theAssessments = AssessmentDB.getAllAssessmentsForPropertyFromServer(anAssignment.wProperty.ThePropertyID)

                    'for each assesment, insert all corresponding refinements and damages.
                    For Each aPreview As Assessment In theAssessments


                        Try
                            Dim thePreview As New Assessment
                            ' Each assessment is re-fetched in full from the server, inserted,
                            ' updated and flagged as a preview. Then its refinement quantities and
                            ' unit costs and its damage percentages are applied one item at a
                            ' time.
                            thePreview = Assessment.GetAssessmentFromServer(aPreview.AssessmentID)
                            'insert its sketch info, user nd damage info
                            Assessment.insertAssessment(thePreview)
                            Assessment.UpdateFullAssessment(thePreview)
                            AssessmentDB.SetIsPreview(aPreview.AssessmentID) 'turn on is preview.



                            Dim theSynRs As New RefinementCollection
                            theSynRs = RefinementDB.getRefinements_AssessmentIDFromServer(thePreview.AssessmentID)


                            Dim theSynDs As New DamageItemCollection
                            theSynDs = DamageItemDB.getDamageItems_AssessmentIDFromServer(thePreview.AssessmentID)

                            For Each aSynR As Refinement In theSynRs

                                RefinementDB.updAssessment_Refinement(thePreview.AssessmentID, aSynR.RefinementID, _
                                                                   aSynR.Quantity, aSynR.UnitCost)

                            Next

                            For Each aSynD As DamageItem In theSynDs

                                DamageItemDB.updAssessment_Damage(thePreview.AssessmentID, aSynD.DamageID, aSynD.percentDamaged)

                            Next

                        Catch exx As Exception
                            Try
                                ' A preview that fails part-way is deleted locally, so no
                                ' half-copied assessment is left behind. A failure of the delete
                                ' itself is ignored, and neither reaches the reported error.
                                AssessmentDB.DeleteAssessment(aPreview.AssessmentID)

                            Catch ex2 As Exception

                            End Try
                        End Try
                    Next

                Catch exx As Exception
                    ' The loop goes on with the next assignment; only this assignment's remaining
                    ' steps are skipped.
                    ex = exx
                End Try

            Next


            ' Runs only after the assignment loop ends, even when some assignments failed. If
            ' theData has no tables, this throws and lands in the outer Catch.
            SynStatuses()

        Catch exx As Exception

            ex = exx

        End Try

        ' The keys "theCount" and "Error" are the ones bcgWorker2_RunWorkerCompleted reads back.
        Dim rtnHash As New Hashtable
        rtnHash.Add("theCount", theCount)
        rtnHash.Add("Error", ex)
        e.Result = rtnHash

    End Sub

    Private Sub bcgWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker2.RunWorkerCompleted

        popup.Close()

        Dim hasError As Boolean
        Dim theCount As Integer
        Dim rtnHash As New Hashtable
        rtnHash = e.Result

        ' Any stored exception counts as an error, even when most assignments got through.
        hasError = True
        If rtnHash.Item("Error") Is Nothing Then
            hasError = False
        End If
        theCount = rtnHash.Item("theCount")

        If hasError = True Then
            ' With an error, a count of zero points to the server being unreachable. A positive
            ' count reports a partial load, for example "only 3 assignments were loaded".
            If theCount = 0 Then
                theMessage = New frmMessage
                theMessage.BannerText = "Synchronize Assignments"
                theMessage.theMessage = "Synchronization failed, please ensure that your Server Database is accessible."
                theMessage.ShowDialog()
            Else
                theMessage = New frmMessage
                theMessage.BannerText = "Synchronize Assignments"
                theMessage.theMessage = "Synchronization failed, only " & theCount & " assignments were loaded. Contact your Team Leader."
                theMessage.ShowDialog()

            End If

        Else

            ' Without an error, zero gives a plain success message, one gives the singular wording
            ' and any other count the plural.
            If theCount = 0 Then
                theMessage = New frmMessage
                theMessage.BannerText = "Synchronize Assignments"
                theMessage.theMessage = "Synchronization Successful."
                theMessage.ShowDialog()
            ElseIf theCount = 1 Then
                theMessage = New frmMessage
                theMessage.BannerText = "Synchronize Assignments"
                theMessage.theMessage = "Synchronization successful, downloaded " & theCount & " new assignment."
                theMessage.ShowDialog()
            Else
                theMessage = New frmMessage
                theMessage.BannerText = "Synchronize Assignments"
                theMessage.theMessage = "Synchronization successful, downloaded " & theCount & " new assignments."
                theMessage.ShowDialog()
            End If

        End If


        If hasError Then
            Try


                Dim nvc As New System.Collections.Specialized.NameValueCollection()

                nvc.Add("Form Name", Me.Name)
                nvc.Add("Date / Time", Now)
                ' These are late-bound member calls on the stored exception. Any failure while
                ' publishing the log entry is ignored, so the form still closes.
                nvc.Add("Stack Trace", rtnHash.Item("Error").StackTrace)
                nvc.Add("The Source", rtnHash.Item("Error").Source)

                ErrorWriter.Publish(CType(rtnHash.Item("Error"), Exception), nvc)
            Catch ex As Exception

            End Try
        End If

        Me.Enabled = True
        Me.Close()


    End Sub

    ''' <summary>
    ''' Goes through every assignment shown in the grid, using column 0 of the first table, the
    ''' AssignmentID. Each assignment's earlier synchronized statuses are deleted from the server
    ''' first. Then its local statuses of ID 4 or 5 are pushed; the rest are skipped. A failure on a
    ''' single status is held back while the remaining statuses are tried, and the first one is
    ''' rethrown at the end. A failure in the delete or the local lookup stops the method at once.
    ''' </summary>
    Private Sub SynStatuses()
        Dim firstError As Exception = Nothing
        For Each aRow As DataRow In theData.Tables(0).Rows

            'delete previous Syn statuses from my uploaded to server Database
            'Why?
            'If this inspector did not syn their statuses but decides to syn their asssignments
            'without the first group then the Syn statuses will be in the Server database
            'but no local data base. This will insure that they will not be doubly uploaded.
            AssignmentStatusDB.DeleteSynStatusFromMyServer(CType(aRow.Item(0), String))

            Dim theStatuses As New AssignmentStatusCollection
            Dim theDatabase As New DataBaseInfo
            theDatabase = DataBaseInfoDB.getDataBaseType()
            theStatuses = AssignmentStatusDB.getAllStatuses_Assignment(CType(aRow.Item(0), String), theDatabase.DataBaseType)

            For Each aStatus As AssignmentStatus In theStatuses
                Try

                    ' For each pushed value, the third argument is one less than the second.
                    ' Status 4 is sent with its own date. Status 5 is sent with its own date, and
                    ' a following 6 is sent stamped with the current time.
                    Select Case aStatus.AssignmentStatusID

                        Case 4
                            AssignmentStatusDB.updateStatusToMyServer(aStatus.AssignmentID, 4, _
                                                            3, aStatus.StatusDate, _
                                                            aStatus.IsActive)

                        Case 5

                            AssignmentStatusDB.updateStatusToMyServer(aStatus.AssignmentID, 5, _
                                                            4, aStatus.StatusDate, _
                                                            aStatus.IsActive)
                            AssignmentStatusDB.updateStatusToMyServer(aStatus.AssignmentID, 6, _
                                                            5, Date.Now, _
                                                            aStatus.IsActive)

                    End Select
                Catch ex As Exception
                    If firstError Is Nothing Then
                        firstError = ex
                    End If
                End Try

            Next
        Next

        If firstError IsNot Nothing Then
            Throw firstError
        End If


    End Sub


    '***********************************************************************************************
    '*** Send Status Updates - Status
    '***********************************************************************************************

    Private Sub loadReturnData()

        popup = New frmProcessing
        theMessage = New frmMessage

        ' Runs once from Load. The form stays disabled until BackgroundWorker1_RunWorkerCompleted
        ' re-enables it, which also keeps Button2 from starting bcgWorker2 before theData is
        ' built.
        If bcgWorker1.IsBusy = True Then
            bcgWorker1.CancelAsync()
            theMessage.BannerText = "Set Server Database Location"
            theMessage.theMessage = "Please try again ..."

        Else

            Dim screenPoint = frmMDIParent.PointToScreen(New Point(0, 0))
            Dim x = screenPoint.X + (frmMDIParent.Width / 2) - 150
            Dim y = screenPoint.Y + (frmMDIParent.Height / 2) - 150
            thePoint.X = x
            thePoint.Y = y

            popup = New frmProcessing()
            popup.Parent = Nothing
            popup.TopLevel = True
            popup.BannerText = "Copying Database"
            popup.Show()
            popup.Location = thePoint

            Me.Enabled = False

            bcgWorker1.RunWorkerAsync()

        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork

        ' An exception thrown here reaches the completed handler as e.Error, and e.Result is then
        ' not read.
        e.Result = AssignmentDB.GetAllLocalStatusesToSendToServer()

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        ' On failure, the grid is left unbound and theData stays without tables, but the form is
        ' still re-enabled.
        If e.Error IsNot Nothing Then
            popup.Close()
            Me.Enabled = True
            Try
                Dim nvc As New System.Collections.Specialized.NameValueCollection()

                nvc.Add("Form Name", Me.Name)
                nvc.Add("Date / Time", Now)
                nvc.Add("Stack Trace", e.Error.StackTrace)
                nvc.Add("The Source", e.Error.Source)

                ErrorWriter.Publish(e.Error, nvc)
            Catch ex As Exception

            End Try
            Return
        End If
        Dim asDataSet As System.Data.DataSet = New DataSet
        ' buildData returns the form's own theData, so the grid and SynStatuses work on the same
        ' dataset.
        asDataSet = buildData(e.Result)

        UltraGrid1.DataSource = asDataSet
        UltraGrid1.DataBind()

        ' The relation in theData makes the status table a child band, so expanding shows each
        ' assignment's statuses under it.
        UltraGrid1.Rows.ExpandAll(True)

        ' The ID columns are needed only to join the two bands, so both are hidden from view.
        UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True
        UltraGrid1.DisplayLayout.Bands(1).Columns(0).Hidden = True

        popup.Close()
        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Fills theData with one row per distinct assignment and one status row per item, joined on
    ''' the assignment ID. It adds tables to the shared field rather than to a new dataset. For
    ''' items A1, A1, A2, the result is two assignment rows and three status rows.
    ''' </summary>
    Private Function buildData(ByVal theStatuses As AssignmentCollection) As DataSet

        Dim theAssignments As DataTable = New DataTable("AssignmentTable")
        Dim theStatusTable As DataTable = New DataTable("StatusesTable")


        Dim columnaID As DataColumn = New DataColumn("AssignmentID")
        columnaID.DataType = System.Type.GetType("System.String")
        theAssignments.Columns.Add(columnaID)

        Dim columnT As DataColumn = New DataColumn("Address")
        columnT.DataType = System.Type.GetType("System.String")
        theAssignments.Columns.Add(columnT)

        Dim columnSaID As DataColumn = New DataColumn("SAssignmentID")
        columnSaID.DataType = System.Type.GetType("System.String")
        theStatusTable.Columns.Add(columnSaID)

        Dim columnS As DataColumn = New DataColumn("The Status")
        columnS.DataType = System.Type.GetType("System.String")
        theStatusTable.Columns.Add(columnS)

        Dim columnSD As DataColumn = New DataColumn("Status Date and Time")
        columnSD.DataType = System.Type.GetType("System.String")
        theStatusTable.Columns.Add(columnSD)


        theData.Tables.Add(theAssignments)
        theData.Tables.Add(theStatusTable)

        For Each aStatus As Assignment In theStatuses

            Dim isNewAssignment As Boolean = True
            ' A linear scan of the rows already added; an assignment ID seen earlier gets no
            ' second parent row.
            For Each aSARow As DataRow In theAssignments.Rows
                If aSARow("AssignmentID") = aStatus.AssignmentID Then
                    isNewAssignment = False
                End If
            Next

            If isNewAssignment Then
                Dim newAssignmentRow As DataRow = theAssignments.NewRow
                newAssignmentRow(0) = aStatus.AssignmentID
                newAssignmentRow(1) = aStatus.wProperty.ThePropertyAddress.AddressLine1 & " " & aStatus.wProperty.ThePropertyAddress.AddressLine2 & " " & StreetSuffix.getStreetSuffix(aStatus.wProperty.ThePropertyAddress.StreetSuffixID()).StreetSuffix & ", " & _
                aStatus.wProperty.ThePropertyAddress.City & " " & _
                County.getCounty(aStatus.wProperty.ThePropertyAddress.CountyID()).County & " " & _
                State.getState(aStatus.wProperty.ThePropertyAddress.StateID()).State & " " & aStatus.wProperty.ThePropertyAddress.Zip()
                theAssignments.Rows.Add(newAssignmentRow)
            End If


            Dim newStatusRow As DataRow = theStatusTable.NewRow
            newStatusRow(0) = aStatus.AssignmentID
            newStatusRow(1) = aStatus.CurrentStatus
            newStatusRow(2) = aStatus.StatusDate
            theStatusTable.Rows.Add(newStatusRow)

        Next

        ' A parent row is always added before its first child, so each status row's assignment ID
        ' already exists in the parent table when the relation is created.
        Dim theRelation As System.Data.DataRelation = New DataRelation("TheRelation", _
                                                        theData.Tables(0).Columns(0), _
                                                        theData.Tables(1).Columns(0))

        theData.Relations.Add(theRelation)

        Return theData

    End Function

End Class
