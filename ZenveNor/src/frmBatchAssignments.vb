' Lets the user hand out inspection assignments for many properties at once, and delete existing
' ones, from a three-level grid. On load, a background worker fills theData with a property table,
' previous assessments and assignments, linked by PropertyID. The grid then binds to theData, and
' InitializeRow sets the per-row defaults and locks while isLoading is true. Save passes the grid
' and the inspector options to a second worker, which deletes, assigns or skips each assignment
' row. Its completion handler reports the counts. The popup field is shared by both workers and is
' closed by whichever completion handler runs, or by Disposed.
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Infragistics.Win
Public Class frmBatchAssignments

    ''' <summary>
    ''' Holds the three related tables once the load worker finishes. It is replaced by a new
    ''' DataSet on each doFormLoad, so a reload never mixes old and new rows.
    ''' </summary>
    Private theData As DataSet
    ''' <summary>
    ''' True from the start of doFormLoad until the grid has bound and been laid out. InitializeRow
    ''' writes the default inspector pick and delete tick only while this is set.
    ''' </summary>
    Private isLoading As Boolean
    Private theMessage As frmMessage
    ''' <summary>
    ''' The "please wait" window, shown before either worker starts. It is closed in that worker's
    ''' completion handler, or in Disposed if the form goes away first.
    ''' </summary>
    Private popup As frmProcessing
    Private theConfirm As frmConfirm

#Region "Form Load And Data Population"

    ''' <summary>
    ''' Catches failures in the synchronous part of doFormLoad, such as loading the status bar or
    ''' the inspector list. Errors inside the load worker arrive through RunWorkerCompleted instead.
    ''' </summary>
    Private Sub frmBatchAssignments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            doFormLoad()
        Catch ex As Exception

            theMessage = New frmMessage

            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "Unable to connect to the Server database. Error Message : " & ex.Message
            theMessage.ShowDialog()

        End Try

    End Sub

    ''' <summary>
    ''' Runs on first load and again after a confirmed delete in CellChange, so it must rebuild
    ''' everything from scratch: it resets isLoading and theData before starting the worker.
    ''' </summary>
    Private Sub doFormLoad()

        Me.Name = "frmBatchAssignments"

        frmMDIParent.loadStatusBar()

        isLoading = True

        theData = New DataSet


        ' If a previous load is still running, the new load is not started. Cancellation is only
        ' requested and the user is asked to retry, although loadInspectors below still runs.
        If bcgWorker1.IsBusy = True Then

            bcgWorker1.CancelAsync()

            theMessage = New frmMessage

            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "Please try again ..."
            theMessage.ShowDialog()

        Else

            Dim pt5 As Point = Me.ParentForm.PointToScreen(New Point(0, 0))

            ' Puts the popup's top-left corner 150 pixels left of and above the parent's centre.
            ' For example, a parent at screen (100, 50) that is 1000 by 800 gives x = 100 + 500 -
            ' 150 = 450 and y = 50 + 400 - 150 = 300.
            Dim x5 As Integer = CInt(pt5.X + (Me.ParentForm.Width / 2) - 150)

            Dim y5 As Integer = CInt(pt5.Y + (Me.ParentForm.Height / 2) - 150)

            Dim theLocation As Point = New Point(x5, y5)

            popup = New frmProcessing

            popup.BannerText = "Retrieving Data..."
            popup.Show()
            popup.Location = theLocation

            ' Returns at once. loadData then runs on a worker thread, and the grid is bound only
            ' in RunWorkerCompleted.
            Me.bcgWorker1.RunWorkerAsync()

        End If

        ' Fills the inspector combo on the UI thread while the worker is still loading the grid
        ' data, so the two steps do not depend on each other.
        loadInspectors()

    End Sub

    ''' <summary>
    ''' Any exception thrown by loadData is captured by the BackgroundWorker and handed to
    ''' RunWorkerCompleted as e.Error rather than crashing the thread.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        loadData()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted

        ' On a load error the popup is closed and the grid is left unbound. isLoading stays true
        ' in this case.
        If e.Error IsNot Nothing Then
            popup.Close()
            theMessage = New frmMessage
            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "Unable to connect to the Server database. Error Message : " & e.Error.Message
            theMessage.ShowDialog()
            Exit Sub
        End If

        ' Binding raises InitializeRow for each row while isLoading is still true, which is when
        ' the relation2 defaults are written.
        UltraGrid1.DataSource = theData
        UltraGrid1.DataBind()
        UltraGrid1.Rows.ExpandAll(True)

        With UltraGrid1.DisplayLayout


            ' Band keys come from the DataSet: tables added without names get the default names
            ' Table1, Table2, Table3, and the child bands take the relation names. Renaming a
            ' table or relation breaks these lookups and the InitializeRow Select Case.
            .Bands("Table1").Columns("PropertyID").Hidden = True
            .Bands("relation1").Columns("PropertyID").Hidden = True
            .Bands("relation1").Columns("AssessmentID").Hidden = True
            .Bands("relation2").Columns("AssignmentID").Hidden = True
            .Bands("relation2").Columns("PropertyID").Hidden = True
            .AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

            .Bands("relation2").Columns("ShowDelete").Hidden = True
            .Bands("relation2").Columns("AllowNew").Hidden = True

            ' Turns the hidden Boolean and string columns of the assignment table into clickable
            ' check boxes and a drop-down. The drop-down's value list is attached per row in
            ' InitializeRow.
            .Bands("relation2").Columns("Batch Inspector").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            .Bands("relation2").Columns("Batch Inspector").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
            .Bands("relation2").Columns("Select Inspector").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
            .Bands("relation2").Columns("Select Inspector").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
            .Bands("relation2").Columns("Delete This Assignment").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
            .Bands("relation2").Columns("Delete This Assignment").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always


            ' These captions are set after binding, so they replace the captions InitializeRow
            ' wrote for Table1 and relation1 rows. If InitializeRow runs again for such a row
            ' later, it writes its own caption back.
            .Bands(0).HeaderVisible = True
            .Bands(0).Header.Caption = "Property Information"
            .Bands(0).Header.Appearance.BackColor = Color.Blue
            .Bands(0).Header.Appearance.BackColor2 = Color.Blue
            .Bands(0).Header.Appearance.ForeColor = Color.White

            .Bands(1).HeaderVisible = True
            .Bands(1).Header.Caption = "Previous Assessment Information"
            .Bands(1).Header.Appearance.BackColor = Color.Blue
            .Bands(1).Header.Appearance.BackColor2 = Color.Blue
            .Bands(1).Header.Appearance.ForeColor = Color.White


            .Bands(2).HeaderVisible = True
            .Bands(2).Header.Caption = "Previous, Current, and New Assignments"
            .Bands(2).Header.Appearance.BackColor = Color.Blue
            .Bands(2).Header.Appearance.BackColor2 = Color.Blue
            .Bands(2).Header.Appearance.ForeColor = Color.White

        End With


        Dim theRow As UltraWinGrid.UltraGridRow
        ' Property and previous-assessment rows are made read-only. Only assignment rows in
        ' relation2 stay editable, subject to the cell locks set in InitializeRow.
        For Each theRow In UltraGrid1.Rows.GetRowEnumerator(UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

            If theRow.Band.ToString <> "relation2" Then
                theRow.Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            End If
        Next

        ' This ends the loading phase once the rows are bound, so later InitializeRow calls keep
        ' user edits.
        isLoading = False

        popup.Close()

    End Sub

    ''' <summary>
    ''' Builds the data on the worker thread. The property table is filled first because both child
    ''' loaders walk its rows to query each property. The finished set is then copied into theData.
    ''' </summary>
    Private Sub loadData()
        theData.Clear()

        Dim theHoldData As New DataSet

        Dim thePropertyTable, theOldAssessmentTable, theNewAssignMentTable As New DataTable

        Dim theRelation, theRelation2 As DataRelation

        thePropertyTable = createPropertyTable()

        theOldAssessmentTable = createOldAssessments()

        theNewAssignMentTable = createNewAssignment()


        'getting the data
        thePropertyTable = loadPropertyInfo(thePropertyTable)

        theOldAssessmentTable = loadOldAssessments(theOldAssessmentTable, thePropertyTable)

        theNewAssignMentTable = loadNewAssignment(thePropertyTable, theNewAssignMentTable)

        theHoldData.Tables.Add(thePropertyTable)
        theHoldData.Tables.Add(theOldAssessmentTable)
        theHoldData.Tables.Add(theNewAssignMentTable)

        ' Both relations hang off PropertyID, which is column 0 of the parent, column 0 of the
        ' assessments and column 1 of the assignments. With the default constraints, Add fails if
        ' a PropertyID repeats in the parent or a child row names a property that is not there.
        theRelation = New DataRelation("relation1", thePropertyTable.Columns(0), theOldAssessmentTable.Columns(0))
        theRelation2 = New DataRelation("relation2", thePropertyTable.Columns(0), theNewAssignMentTable.Columns(1))
        theHoldData.Relations.Add(theRelation)
        theHoldData.Relations.Add(theRelation2)

        ' Copy duplicates both the schema and the rows, including the relations, into the set the
        ' grid will bind to.
        theData = theHoldData.Copy

    End Sub

    ''' <summary>
    ''' Puts a "Select One" entry with ID 0 ahead of the active inspectors. Index 0 therefore means
    ''' "no batch inspector", which cbInspectors_SelectedIndexChanged relies on to hide the batch
    ''' and individual check boxes.
    ''' </summary>
    Public Sub loadInspectors()

        Dim theInspector As New FieldInspector
        Dim theInspectors As New FieldInspectorCollection

        theInspector.FieldInspectorID = 0
        theInspector.FieldInspectorName = "Select One"
        theInspectors = FieldInspector.getAllActiveInspectors

        Dim inspectorsWithNoSelection As New FieldInspectorCollection
        inspectorsWithNoSelection.Add(theInspector)

        For Each theInspector In theInspectors
            inspectorsWithNoSelection.Add(theInspector)
        Next

        With cbInspectors

            .DataSource = inspectorsWithNoSelection
            .DisplayMember = "FieldInspectorName"
            .ValueMember = "FieldInspectorID"
        End With

    End Sub

    ''' <summary>
    ''' Column order matters: loadPropertyInfo writes by index 0 to 3, and the relations in loadData
    ''' use Columns(0) as the PropertyID key.
    ''' </summary>
    Private Function createPropertyTable() As DataTable

        Dim dcPropertyAddress, dcPropertyType, dcPropertyID, dcOwnersName As DataColumn
        Dim thePropertyTable As New DataTable


        dcPropertyID = New DataColumn
        dcPropertyID.DataType = System.Type.GetType("System.String")
        dcPropertyID.ColumnName = "PropertyID"
        thePropertyTable.Columns.Add(dcPropertyID)

        dcPropertyAddress = New DataColumn
        dcPropertyAddress.DataType = System.Type.GetType("System.String")
        dcPropertyAddress.ColumnName = "Address"
        thePropertyTable.Columns.Add(dcPropertyAddress)


        dcOwnersName = New DataColumn
        dcOwnersName.DataType = System.Type.GetType("System.String")
        dcOwnersName.ColumnName = "Owner's Name"
        thePropertyTable.Columns.Add(dcOwnersName)

        dcPropertyType = New DataColumn
        dcPropertyType.DataType = System.Type.GetType("System.String")
        dcPropertyType.ColumnName = "Structure Type"
        thePropertyTable.Columns.Add(dcPropertyType)


        Return thePropertyTable

    End Function

    ''' <summary>
    ''' PropertyID must stay column 0 because relation1 links on the child's Columns(0). The loader
    ''' writes all six columns by index in this order.
    ''' </summary>
    Private Function createOldAssessments() As DataTable
        Dim dcPropertyID, dcAssessmentID, dcInspector, dcDate, dcDamageCause, dcPercentDamaged As DataColumn
        Dim theOldAssessments As New DataTable


        dcPropertyID = New DataColumn
        dcPropertyID.DataType = System.Type.GetType("System.String")
        dcPropertyID.ColumnName = "PropertyID"
        theOldAssessments.Columns.Add(dcPropertyID)

        dcAssessmentID = New DataColumn
        dcAssessmentID.DataType = System.Type.GetType("System.String")
        dcAssessmentID.ColumnName = "AssessmentID"
        theOldAssessments.Columns.Add(dcAssessmentID)

        dcInspector = New DataColumn
        dcInspector.DataType = System.Type.GetType("System.String")
        dcInspector.ColumnName = "Inspector"
        theOldAssessments.Columns.Add(dcInspector)


        dcDate = New DataColumn
        dcDate.DataType = System.Type.GetType("System.String")
        dcDate.ColumnName = "Date of Assessment"
        theOldAssessments.Columns.Add(dcDate)

        dcDamageCause = New DataColumn
        dcDamageCause.DataType = System.Type.GetType("System.String")
        dcDamageCause.ColumnName = "Cause of Damage"
        theOldAssessments.Columns.Add(dcDamageCause)


        dcPercentDamaged = New DataColumn
        dcPercentDamaged.DataType = System.Type.GetType("System.String")
        dcPercentDamaged.ColumnName = "Percent Damaged"
        theOldAssessments.Columns.Add(dcPercentDamaged)

        Return theOldAssessments

    End Function

    ''' <summary>
    ''' Index order is relied on elsewhere: loadNewAssignment writes indices 0 to 7 and 9,
    ''' CellChange reads Cells(6) as ShowDelete, and relation2 links on Columns(1). Index 8, Select
    ''' Inspector, is left empty by the loader and set in InitializeRow.
    ''' </summary>
    Private Function createNewAssignment() As DataTable

        Dim dcAssignmentID, dcPropertyID, dcBatchInspector, dcInspector, dcStatus, dcStatusDate As DataColumn
        Dim dcShowDelete, dcAllowNew, dcSelectInspector, dcDeleteAssignment As DataColumn
        Dim theNewAssignmentTable As New DataTable


        dcAssignmentID = New DataColumn
        dcAssignmentID.DataType = System.Type.GetType("System.String")
        dcAssignmentID.ColumnName = "AssignmentID"
        theNewAssignmentTable.Columns.Add(dcAssignmentID)

        dcPropertyID = New DataColumn
        dcPropertyID.DataType = System.Type.GetType("System.String")
        dcPropertyID.ColumnName = "PropertyID"
        theNewAssignmentTable.Columns.Add(dcPropertyID)

        dcBatchInspector = New DataColumn
        dcBatchInspector.DataType = System.Type.GetType("System.Boolean")
        dcBatchInspector.ColumnName = "Batch Inspector"
        theNewAssignmentTable.Columns.Add(dcBatchInspector)

        dcInspector = New DataColumn
        dcInspector.DataType = System.Type.GetType("System.String")
        dcInspector.ColumnName = "Inspector"
        theNewAssignmentTable.Columns.Add(dcInspector)


        dcStatus = New DataColumn
        dcStatus.DataType = System.Type.GetType("System.String")
        dcStatus.ColumnName = "Status"
        theNewAssignmentTable.Columns.Add(dcStatus)

        dcStatusDate = New DataColumn
        dcStatusDate.DataType = System.Type.GetType("System.String")
        dcStatusDate.ColumnName = "Status Date"
        theNewAssignmentTable.Columns.Add(dcStatusDate)


        dcShowDelete = New DataColumn
        dcShowDelete.DataType = System.Type.GetType("System.Boolean")
        dcShowDelete.ColumnName = "ShowDelete"
        theNewAssignmentTable.Columns.Add(dcShowDelete)

        dcAllowNew = New DataColumn
        dcAllowNew.DataType = System.Type.GetType("System.Boolean")
        dcAllowNew.ColumnName = "AllowNew"
        theNewAssignmentTable.Columns.Add(dcAllowNew)


        dcSelectInspector = New DataColumn
        dcSelectInspector.DataType = System.Type.GetType("System.String")
        dcSelectInspector.ColumnName = "Select Inspector"
        theNewAssignmentTable.Columns.Add(dcSelectInspector)

        dcDeleteAssignment = New DataColumn
        dcDeleteAssignment.DataType = System.Type.GetType("System.Boolean")
        dcDeleteAssignment.ColumnName = "Delete This Assignment"
        theNewAssignmentTable.Columns.Add(dcDeleteAssignment)

        Return theNewAssignmentTable

    End Function

    ''' <summary>
    ''' Writes one row per property. The address is "Line1 Line2 Suffix", and the owner is "Last,
    ''' First". For example, with both names empty the owner becomes ", ", which InitializeRow trims
    ''' to "," and replaces with "Not Provided".
    ''' </summary>
    Private Function loadPropertyInfo(ByVal PropertyTable As DataTable) As DataTable

        Dim theProperties As New ThePropertyCollection

        theProperties = BELMETEC.CALMEVIO.BELMETEC.TheProperty.getAllProperties

        Dim theProperty As TheProperty
        For Each theProperty In theProperties


            Dim tempRow As DataRow = PropertyTable.NewRow

            tempRow(0) = theProperty.ThePropertyID
            tempRow(1) = theProperty.ThePropertyAddress.AddressLine1 & " " & _
                         theProperty.ThePropertyAddress.AddressLine2 & " " & _
                         StreetSuffix.getStreetSuffix(theProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix

            tempRow(2) = theProperty.ThePropertyAddress.LastName & ", " & theProperty.ThePropertyAddress.FirstName


            tempRow(3) = theProperty.StructureType
            PropertyTable.Rows.Add(tempRow)

        Next

        Return PropertyTable

    End Function

    Private Function loadOldAssessments(ByVal oldAssessments As DataTable, ByVal PropertyTable As DataTable) As DataTable

        For Each pRow As DataRow In PropertyTable.Rows

            Dim theAssessments As New AssessmentCollection

            ' Queries assessments one property at a time. This is why the property table must be
            ' filled before this runs.
            theAssessments = AssessmentDB.getAllAssessmentsForProperty(pRow(0))

            For Each theAssessment As Assessment In theAssessments

                ' Each assessment is added inside its own Try. One whose row cannot be built, for
                ' example because its date will not convert with CDate, is left out, and the
                ' others still load.
                Try
                    Dim newRow As DataRow = oldAssessments.NewRow
                    newRow(0) = theAssessment.PropertyID
                    newRow(1) = theAssessment.AssessmentID
                    newRow(2) = theAssessment.TheAssessmentPreview.InspectorName
                    newRow(3) = CDate(theAssessment.DateOfAssessment).ToShortDateString
                    newRow(4) = theAssessment.TheAssessmentPreview.CauseOfDamage
                    newRow(5) = theAssessment.TheAssessmentPreview.PercentDamaged
                    oldAssessments.Rows.Add(newRow)
                Catch ex As Exception

                End Try


            Next
        Next

        Return oldAssessments

    End Function

    ''' <summary>
    ''' Sets two hidden flags from each assignment's CurrentStatus. "Created" or "Assigned" gives
    ''' ShowDelete=True and AllowNew=False. "Acknowledged" or "Assessment Started" makes both False.
    ''' Any other status gives ShowDelete=False and AllowNew=True. Batch Inspector and Delete start
    ''' as False.
    ''' </summary>
    Private Function loadNewAssignment(ByVal PropertyTable As DataTable, ByVal theAssignmentTable As DataTable) As DataTable

        For Each pRow As DataRow In PropertyTable.Rows
            Dim isEmpty As Boolean = True

            Dim theAssignments As New AssignmentCollection

            theAssignments = AssignmentDB.getAllAssignmentsForProperty(pRow(0))

            For Each theAssignment As Assignment In theAssignments

                Dim newRow As DataRow

                If theAssignment.CurrentStatus = "Created" Or theAssignment.CurrentStatus = "Assigned" Then
                    newRow = theAssignmentTable.NewRow
                    newRow(0) = theAssignment.AssignmentID
                    newRow(1) = theAssignment.wProperty.ThePropertyID
                    newRow(2) = False
                    newRow(3) = theAssignment.InspectorName
                    newRow(4) = theAssignment.CurrentStatus
                    newRow(5) = CDate(theAssignment.StatusDate).ToShortDateString
                    newRow(6) = True
                    newRow(7) = False
                    newRow(9) = False
                    theAssignmentTable.Rows.Add(newRow)
                    isEmpty = False


                ElseIf theAssignment.CurrentStatus = "Acknowledged" Or theAssignment.CurrentStatus = "Assessment Started" Then

                    ' An assignment the inspector has already acknowledged or started can neither
                    ' be deleted nor replaced from this form.
                    newRow = theAssignmentTable.NewRow
                    newRow(0) = theAssignment.AssignmentID
                    newRow(1) = theAssignment.wProperty.ThePropertyID
                    newRow(2) = False
                    newRow(3) = theAssignment.InspectorName
                    newRow(4) = theAssignment.CurrentStatus
                    newRow(5) = CDate(theAssignment.StatusDate).ToShortDateString
                    newRow(6) = False
                    newRow(7) = False
                    newRow(9) = False
                    theAssignmentTable.Rows.Add(newRow)
                    isEmpty = False

                Else

                    ' Any other status, such as a finished assignment, lets a new assignment be
                    ' made for the property but not a delete of this one.
                    newRow = theAssignmentTable.NewRow
                    newRow(0) = theAssignment.AssignmentID
                    newRow(1) = theAssignment.wProperty.ThePropertyID
                    newRow(2) = False
                    newRow(3) = theAssignment.InspectorName
                    newRow(4) = theAssignment.CurrentStatus
                    newRow(5) = CDate(theAssignment.StatusDate).ToShortDateString
                    newRow(6) = False
                    newRow(7) = True
                    newRow(9) = False
                    theAssignmentTable.Rows.Add(newRow)
                    isEmpty = False

                End If

            Next

            ' A property with no assignments still gets one assignment row, so it can be selected
            ' for a new assignment. The row has an empty AssignmentID and today's date, and
            ' AllowNew is True.
            If isEmpty = True Then

                Dim newRow As DataRow

                newRow = theAssignmentTable.NewRow
                newRow(0) = ""
                newRow(1) = pRow(0)
                newRow(2) = False
                newRow(3) = ""
                newRow(4) = ""
                newRow(5) = System.DateTime.Today.ToShortDateString
                newRow(6) = False
                newRow(7) = True
                newRow(9) = False
                theAssignmentTable.Rows.Add(newRow)

            End If

        Next

        Return theAssignmentTable

    End Function

#End Region

#Region "Toolbar Actions"


    ''' <summary>
    ''' A delete is carried out as soon as its box is ticked, not on Save. After a Yes, the
    ''' assignment is removed on the server and the whole form reloads, so the grid reflects the
    ''' server again.
    ''' </summary>
    Private Sub UltraGrid1_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.CellChange


        ' Cells(6) is the hidden ShowDelete flag. Ticks on rows where deleting is not allowed are
        ' ignored here; InitializeRow also disables the Delete cell on those rows.
        If e.Cell.Band.Index = 2 And e.Cell.Column.Header.Caption = "Delete This Assignment" And e.Cell.Row.Cells(6).Value = True Then

            Dim pt5 As Point = Me.PointToScreen(New Point(0, 0))

            Dim x5 As Integer = CInt(pt5.X + (Me.Width / 2) - 150)

            Dim y5 As Integer = CInt(pt5.Y + (Me.Height / 2) - 150)

            Dim theLocation As Point = New Point(x5, y5)

            theConfirm = New frmConfirm

            theConfirm.BannerText = "Delete Asssignment"
            theConfirm.theQuestion = "Are you sure you want to delete this Assignment?"
            theConfirm.bt1Text = "Yes"
            theConfirm.bt2Text = "No"
            theConfirm.StartPosition = FormStartPosition.Manual
            theConfirm.Location = theLocation
            theConfirm.ShowDialog()

            If theConfirm.theResult = True Then

                Try
                    ' A failed delete only shows a message. The reload below runs either way, so
                    ' the grid shows whatever the server now holds.
                    AssignmentDB.DeleteAssignmentFromServer(CStr(e.Cell.Row.Cells(0).Value))
                Catch ex As Exception
                    theMessage = New frmMessage
                    theMessage.BannerText = "Assignments"
                    theMessage.theMessage = "Unable to delete the Assignment. Error Message : " & ex.Message
                    theMessage.ShowDialog()
                End Try

                doFormLoad()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Fires for each row when it is bound and again later. For assignment rows it writes defaults
    ''' only during loading, while the cell locks below are applied on every call.
    ''' </summary>
    Private Sub UltraGrid1_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow

        Select Case e.Row.Band.ToString
            Case "Table1"
                e.Row.Band.Header.Caption = "Property"

                ' also catch bad addresses
                If e.Row.Cells("Owner's Name").Value.ToString.Trim = "," Then
                    ' Owner names are built as "Last, First", so a row with neither name trims to
                    ' a lone comma.
                    e.Row.Cells("Owner's Name").Value = "Not Provided"
                End If

            Case "relation1"
                e.Row.Band.Header.Caption = "Assessments"

                If e.Row.Cells("Inspector").Value.ToString.Trim.Length < 1 Then
                    e.Row.Cells("Inspector").Value = "Not Provided"
                End If

                If e.Row.Cells("Cause of Damage").Value.ToString.Trim.Length < 1 Then
                    e.Row.Cells("Cause of Damage").Value = "Not Provided"
                End If

            Case "relation2"

                Dim theInspector As FieldInspector
                Dim theInspectors As New FieldInspectorCollection

                ' The inspector list is fetched from the server for each assignment row, by
                ' inspector ID with the name shown. It is attached only while loading.
                theInspectors = FieldInspector.getAllInspectorsFromServerForServer
                Dim thevaluelist As New Infragistics.Win.ValueList


                For Each theInspector In theInspectors
                    Dim newitem As New Infragistics.Win.ValueListItem
                    newitem.DataValue = theInspector.FieldInspectorID
                    newitem.DisplayText = theInspector.FieldInspectorName
                    thevaluelist.ValueListItems.Add(newitem)
                Next


                ' Defaults are written only while isLoading is true. InitializeRow fires again
                ' after edits, and once the load has bound the rows the user's picks and Delete
                ' ticks are kept.
                If isLoading = True Then
                    e.Row.Cells("Select Inspector").ValueList = thevaluelist
                    ' "Unassigned" is the marker the save worker compares against to tell that no
                    ' per-row inspector was picked.
                    e.Row.Cells("Select Inspector").Value = "Unassigned"
                    e.Row.Cells("Delete This Assignment").Value = False

                    If e.Row.Cells("ShowDelete").Value = False Then
                        e.Row.Cells("Delete This Assignment").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                    End If
                End If

                ' Rows where a new assignment is not allowed keep both the per-row pick and the
                ' batch tick locked. This also keeps them out of Check All.
                If e.Row.Cells("AllowNew").Value = False Then
                    e.Row.Cells("Select Inspector").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                    e.Row.Cells("Batch Inspector").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                End If

                Dim theCell As Infragistics.Win.UltraWinGrid.UltraGridCell
                For Each theCell In e.Row.Cells
                    ' The existing inspector and status are shown for reference only and cannot be
                    ' edited.
                    If theCell.Column.Header.Caption = "Inspector" Or theCell.Column.Header.Caption = "Status" Or theCell.Column.Header.Caption = "Status Date" Then
                        theCell.Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
                    End If

                Next

                e.Row.Appearance.BackColor = Color.LightBlue
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Toggles on the button's own text. Checking ticks Batch Inspector only on rows with AllowNew
    ''' True; unchecking clears it on every assignment row whose cell is not hidden.
    ''' </summary>
    Private Sub btCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCheckAll.Click

        If btCheckAll.Text = "Check All Properties" Then

            Dim theRow As UltraWinGrid.UltraGridRow
            For Each theRow In UltraGrid1.Rows.GetRowEnumerator(UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

                If theRow.Band.ToString = "relation2" Then

                    If theRow.Cells("AllowNew").Value = True Then
                        theRow.Cells("Batch Inspector").Value = True
                    End If
                End If
            Next

            btCheckAll.Text = "UnCheck All Properties"
        Else
            Dim theRow As UltraWinGrid.UltraGridRow
            For Each theRow In UltraGrid1.Rows.GetRowEnumerator(UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

                If theRow.Band.ToString = "relation2" Then

                    If theRow.Cells("Batch Inspector").Hidden = False Then
                        theRow.Cells("Batch Inspector").Value = False
                    End If
                End If
            Next
            btCheckAll.Text = "Check All Properties"
        End If

    End Sub

    ''' <summary>
    ''' The batch and individual check boxes are shown and hidden together. So batchVisible and
    ''' individualVisible, as read by the save worker, are either both True or both False.
    ''' </summary>
    Private Sub cbInspectors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInspectors.SelectedIndexChanged
        If cbInspectors.SelectedIndex > 0 Then
            cbIndividual.Visible = True
            cbBatch.Visible = True
            lbMessage.Visible = True
        Else
            cbBatch.Visible = False
            ' Clearing the boxes when hiding them makes sure a stale batch or individual choice is
            ' not sent to the save worker.
            cbBatch.Checked = False
            cbIndividual.Visible = False
            cbIndividual.Checked = False
            lbMessage.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next keep the two boxes mutually exclusive: at most one is checked, and
    ''' both may be unchecked.
    ''' </summary>
    Private Sub cbBatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBatch.CheckedChanged
        If cbBatch.Checked = True Then
            cbIndividual.Checked = False
        End If
    End Sub

    Private Sub cbIndividual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbIndividual.CheckedChanged
        If cbIndividual.Checked = True Then
            cbBatch.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the current grid and options and hands them to the save worker. A save already in
    ''' progress is not doubled; the user is asked to retry.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click

        If bcgWorker2.IsBusy = True Then

            bcgWorker2.CancelAsync()

            theMessage = New frmMessage

            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "Please try again ..."
            theMessage.ShowDialog()

        Else

            Dim pt5 As Point = Me.ParentForm.PointToScreen(New Point(0, 0))

            Dim x5 As Integer = CInt(pt5.X + (Me.ParentForm.Width / 2) - 150)

            Dim y5 As Integer = CInt(pt5.Y + (Me.ParentForm.Height / 2) - 150)

            Dim theLocation As Point = New Point(x5, y5)


            popup = New frmProcessing

            popup.BannerText = "Writing Assignment Data..."
            popup.Show()
            popup.Location = theLocation

            Dim theParams As New Hashtable

            ' The grid object itself is passed, not a copy of its values, so the worker reads the
            ' live cells.
            theParams.Add("theGrid", UltraGrid1)
            theParams.Add("batchVisible", Me.cbBatch.Visible)
            theParams.Add("individualVisible", Me.cbIndividual.Visible)
            theParams.Add("batchChecked", Me.cbBatch.Checked)
            theParams.Add("individualChecked", Me.cbIndividual.Checked)
            ' SelectedValue is the FieldInspectorID of the chosen entry, so "Select One" sends 0.
            theParams.Add("batchInspector", Me.cbInspectors.SelectedValue)
            theParams.Add("databaseID", frmMDIParent.theDataBase.DataBaseID)

            ' The worker reads the grid, so the form stays disabled until it completes.
            Me.Enabled = False
            Me.bcgWorker2.RunWorkerAsync(theParams)


        End If

    End Sub

    Private Sub deleteAssignment(ByVal AssignmentID As String)

        AssignmentDB.DeleteAssignmentFromServer(AssignmentID)

    End Sub



    ''' <summary>
    ''' Creates one assignment with a new GUID for the property and inspector on the server.
    ''' Failures before the assessment copy propagate to the worker and are counted as Failed.
    ''' Failures inside the final Try are absorbed, so the assignment still counts as made.
    ''' </summary>
    Private Sub makeNewAssignment(ByVal PropertyID As String, ByVal InspectorID As String, ByVal DataBaseID As String)
        Dim newAssignment As New Assignment

        With newAssignment

            .AssignmentID = System.Guid.NewGuid.ToString
            .DataBaseID = frmMDIParent.theDataBase.DataBaseID
            .FieldInspectorID = InspectorID
            .LocalAssignmentID = ""
            .wProperty = ThePropertyDB.getFullPropertyInfo(PropertyID)

            ' does the property exist?
            Dim isProperty As New TheProperty

            ' If the server returns a property without an ID, the basic property record is sent
            ' first, so the assignment below has a property to refer to.
            isProperty = TheProperty.getThePropertyFromServer(PropertyID)


            If isProperty.ThePropertyID Is Nothing Then
                ' sends off basic info so property exists

                TheProperty.AddBasePropertyInfoFromAssignment(.wProperty)

                TheProperty.UpdateOnlyPropertyServer(.wProperty, Nothing)

            End If


            ' adds all of the information from the new assignment to the server
            Assignment.AddNewAssignment(.AssignmentID, InspectorID, .wProperty.ThePropertyID, DataBaseID, .LocalAssignmentID)

            AssignmentStatusDB.updateStatusToMyServer(.AssignmentID, 2, 1, Now, True)

            ' adding custom fields
            Dim theCustomFields As New CustomFieldCollection

            ' Each custom field of the property is added for the assignment.
            theCustomFields = CustomField.GetCustomFieldsForProperty(PropertyID)


            Dim theCustomField, testCustomField As CustomField

            For Each theCustomField In theCustomFields

                testCustomField = New CustomField

                testCustomField = CustomFieldDB.GetCustomFieldFromServer(theCustomField.CustomFieldID)

                CustomField.AddCustomFieldForPropertyForAssignment(theCustomField, PropertyID)

            Next

            ' Errors from here on are not passed to the worker, so a partly copied assessment
            ' history does not turn a created assignment into a failure.
            Try

                Dim theAssessments As New AssessmentCollection

                theAssessments = AssessmentDB.getAllAssessmentsForProperty(PropertyID)

                ' copies the previous assessments without the photos
                Dim theAssessment, testAssessment As Assessment
                For Each theAssessment In theAssessments

                    testAssessment = New Assessment

                    testAssessment = Assessment.GetAssessment(theAssessment.AssessmentID)


                    ' Only assessments not yet on the server are inserted, together with their
                    ' refinements and damage items. Ones already present are left unchanged, so a
                    ' second assignment for the same property does not duplicate them.
                    If AssessmentDB.CheckForAssessmentOnServer(testAssessment.AssessmentID) = False Then
                        AssessmentDB.insertAssessmentServer(testAssessment)

                        Assessment.UpdateFullAssessmentServer(testAssessment)

                        Dim theRefinements As New ArrayList
                        Dim theDamageItems As New ArrayList

                        theRefinements = RefinementDB.getRefinements_AssessmentID(testAssessment.AssessmentID)

                        theDamageItems = DamageItem.getDamageItems_AssessmentID(testAssessment.AssessmentID)


                        Dim theRefinement As Refinement
                        For Each theRefinement In theRefinements

                            RefinementDB.insertRefinementOnServer(theRefinement, testAssessment.AssessmentID)

                        Next

                        Dim theDamageItem As DamageItem
                        For Each theDamageItem In theDamageItems

                            DamageItemDB.insertDamageItemOnServer(theDamageItem, testAssessment.AssessmentID)

                        Next


                    End If

                Next

                Dim theAssessmentPreviews As New AssessmentPreviewCollection

                theAssessmentPreviews = AssessmentPreview.getAssessmentPreviewsForProperty(PropertyID)

                Dim theAssessmentPreview, testAssessmentPreview As AssessmentPreview
                For Each theAssessmentPreview In theAssessmentPreviews

                    testAssessmentPreview = New AssessmentPreview

                    testAssessmentPreview = AssessmentPreviewDB.getAssessmentPreviewFromServer(theAssessmentPreview.AssessmentID)

                    ' A preview with no AssessmentPreviewID is treated as absent on the server and
                    ' inserted; otherwise the existing one is updated.
                    If testAssessmentPreview.AssessmentPreviewID Is Nothing Then
                        ' does not exist then insert

                        AssessmentPreviewDB.addPreviousAssessmentToAssignment(theAssessmentPreview)
                    Else
                        ' if it already exists, then update
                        AssessmentPreviewDB.UpdateAssessmentPreview(theAssessmentPreview)
                    End If

                Next

            Catch ex As Exception

            End Try


        End With

    End Sub


    ''' <summary>
    ''' The Try covers a popup that was never created, since popup stays Nothing until a worker is
    ''' started, as well as one already closed.
    ''' </summary>
    Private Sub frmBatchAssignments_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        Try
            If popup.Visible = True Then
                popup.Close()
            End If
        Catch ex As Exception

        End Try

        frmMDIParent.loadStatusBar()

    End Sub

#End Region

#Region "Worker 2"

    ''' <summary>
    ''' Walks the assignment rows of the grid and deletes, assigns or skips each one, depending on
    ''' the option flags. It counts attempts and failures for the completion handler. In every
    ''' branch a ticked Delete takes priority over assigning.
    ''' </summary>
    Private Sub bcgWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker2.DoWork

        ' object for communicating with the form
        Dim theParams As New Hashtable
        ' extracting the parameters
        theParams = e.Argument

        ' retrieving the grid from the form to ensure the correct objects are being passed.
        Dim theGrid As New UltraWinGrid.UltraGrid
        Dim theNewInspector As New FieldInspector

        theGrid = theParams("theGrid")

        ' Boxes are visible only when a real inspector is chosen, so the first two flags say
        ' whether a batch inspector exists, and the last two say which option wins.
        Dim yesno1, yesno2, yesno3, yesno4 As Boolean

        yesno1 = theParams("batchVisible")
        yesno2 = theParams("individualVisible")
        yesno3 = theParams("batchChecked")
        yesno4 = theParams("individualChecked")


        ' Looks up the combo's chosen inspector. Its ID length gates all of the batch branches
        ' below.
        theNewInspector = FieldInspector.getFieldInspectorFromServer(CStr(theParams("batchInspector")))

        Dim theDataBaseID As String

        theDataBaseID = theParams("databaseID")

        Dim theResults As New Hashtable

        ' Attempts counts only assignment tries. Deletes are not included, so the final "made X of
        ' Y" line covers assignments alone.
        theResults.Add("Attempts", 0)

        theResults.Add("Failed", 0)

        theResults.Add("FailedDeletes", 0)

        ' Keyed by the running Failed count (1, 2, 3 and so on), so each key is new and Add cannot
        ' collide. Values are the PropertyIDs that failed.
        Dim theBadAssignments As New Hashtable

        ' if the batch inspector box is not visible
        If yesno1 = False And yesno2 = False Then

            ' With no batch inspector chosen, each row uses its own drop-down pick. Rows still set
            ' to "Unassigned" are skipped.
            Dim theRow As UltraWinGrid.UltraGridRow
            For Each theRow In theGrid.Rows.GetRowEnumerator(UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

                If theRow.Band.ToString = "relation2" Then

                    If theRow.Cells("Delete This Assignment").Value = True Then
                        Try
                            deleteAssignment(theRow.Cells("AssignmentID").Value.ToString)
                        Catch ex As Exception
                            theResults("FailedDeletes") = theResults("FailedDeletes") + 1
                        End Try

                    ElseIf theRow.Cells("Select Inspector").Value.ToString <> "Unassigned" Then

                        theResults("Attempts") = theResults("Attempts") + 1

                        Try
                            makeNewAssignment(theRow.Cells("PropertyID").Value.ToString, theRow.Cells("Select Inspector").Value.ToString, theDataBaseID)
                        Catch ex As Exception
                            theResults("Failed") = theResults("Failed") + 1
                            ' The key is read after the increment, so the first failure is stored
                            ' under 1 and the second under 2.
                            theBadAssignments.Add(theResults("Failed"), theRow.Cells("PropertyID").Value.ToString)
                        End Try

                    End If

                End If
            Next


        ElseIf theNewInspector.FieldInspectorID.Length > 0 Then

            ' checking for the batch override
            If yesno3 = True And yesno4 = False Then
                ' Batch wins: a ticked Batch Inspector uses the combo's inspector even if the row
                ' has its own pick. Only unticked rows fall back to their own pick.
                Dim theRow As UltraWinGrid.UltraGridRow
                For Each theRow In theGrid.Rows.GetRowEnumerator(UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

                    If theRow.Band.ToString = "relation2" Then

                        If theRow.Cells("Delete This Assignment").Value = True Then
                            Try
                                deleteAssignment(theRow.Cells("AssignmentID").Value.ToString)
                            Catch ex As Exception
                                theResults("FailedDeletes") = theResults("FailedDeletes") + 1
                            End Try

                        ElseIf theRow.Cells("Batch Inspector").Value = False And theRow.Cells("Select Inspector").Value.ToString = "Unassigned" Then
                            ' do nothing
                        ElseIf theRow.Cells("Batch Inspector").Value = True Then

                            theResults("Attempts") = theResults("Attempts") + 1
                            Try
                                makeNewAssignment(theRow.Cells("PropertyID").Value.ToString, theNewInspector.FieldInspectorID, theDataBaseID)
                            Catch ex As Exception
                                theResults("Failed") = theResults("Failed") + 1
                                theBadAssignments.Add(theResults("Failed"), theRow.Cells("PropertyID").Value.ToString)
                            End Try

                        ElseIf theRow.Cells("Select Inspector").Value.ToString <> "Unassigned" Then

                            theResults("Attempts") = theResults("Attempts") + 1

                            Try
                                makeNewAssignment(theRow.Cells("PropertyID").Value.ToString, theRow.Cells("Select Inspector").Value.ToString, theDataBaseID)
                            Catch ex As Exception
                                theResults("Failed") = theResults("Failed") + 1
                                theBadAssignments.Add(theResults("Failed"), theRow.Cells("PropertyID").Value.ToString)
                            End Try

                        End If

                    End If

                Next

                ' checking for the individual box - it wins
            ElseIf yesno4 = True And yesno3 = False Then

                ' When the individual pick wins, a ticked row still set to "Unassigned" falls back
                ' to the batch inspector. A row with a pick keeps its own inspector, ticked or not.
                Dim theRow As UltraWinGrid.UltraGridRow
                ' Pairs with the rule above: the third branch catches ticked rows still set to
                ' "Unassigned", and the Else branch uses the row's own pick.
                For Each theRow In theGrid.Rows.GetRowEnumerator(UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

                    If theRow.Band.ToString = "relation2" Then

                        If theRow.Cells("Delete This Assignment").Value = True Then
                            Try
                                deleteAssignment(theRow.Cells("AssignmentID").Value.ToString)
                            Catch ex As Exception
                                theResults("FailedDeletes") = theResults("FailedDeletes") + 1
                            End Try

                        ElseIf theRow.Cells("Batch Inspector").Value = False And theRow.Cells("Select Inspector").Value.ToString = "Unassigned" Then
                            ' do nothing

                        ElseIf theRow.Cells("Select Inspector").Value.ToString = "Unassigned" Then

                            theResults("Attempts") = theResults("Attempts") + 1
                            Try
                                makeNewAssignment(theRow.Cells("PropertyID").Value.ToString, theNewInspector.FieldInspectorID, theDataBaseID)

                            Catch ex As Exception
                                theResults("Failed") = theResults("Failed") + 1
                                theBadAssignments.Add(theResults("Failed"), theRow.Cells("PropertyID").Value.ToString)
                            End Try

                        Else

                            theResults("Attempts") = theResults("Attempts") + 1

                            Try
                                makeNewAssignment(theRow.Cells("PropertyID").Value.ToString, theRow.Cells("Select Inspector").Value.ToString, theDataBaseID)
                            Catch ex As Exception
                                theResults("Failed") = theResults("Failed") + 1
                                theBadAssignments.Add(theResults("Failed"), theRow.Cells("PropertyID").Value.ToString)
                            End Try

                        End If
                    End If
                Next

            ElseIf yesno4 = False And yesno3 = False Then

                ' With neither option checked, only rows ticked for Batch Inspector are assigned,
                ' using the combo's inspector. Per-row picks are not used in this branch.
                Dim theRow As UltraWinGrid.UltraGridRow
                For Each theRow In theGrid.Rows.GetRowEnumerator(UltraWinGrid.GridRowType.DataRow, Nothing, Nothing)

                    If theRow.Band.ToString = "relation2" Then

                        If theRow.Cells("Delete This Assignment").Value = True Then
                            Try
                                deleteAssignment(theRow.Cells("AssignmentID").Value.ToString)
                            Catch ex As Exception
                                theResults("FailedDeletes") = theResults("FailedDeletes") + 1
                            End Try

                        ElseIf theRow.Cells("Batch Inspector").Value = True Then
                            theResults("Attempts") = theResults("Attempts") + 1
                            Try
                                makeNewAssignment(theRow.Cells("PropertyID").Value.ToString, theNewInspector.FieldInspectorID, theDataBaseID)
                            Catch ex As Exception
                                theResults("Failed") = theResults("Failed") + 1
                                theBadAssignments.Add(theResults("Failed"), theRow.Cells("PropertyID").Value.ToString)
                            End Try

                        End If
                    End If
                Next
            End If
        End If

        ' The failed-property table is added last, so the completion handler reads the same keys
        ' in every case.
        theResults.Add("FailedAddress", theBadAssignments)
        ' With no branch taken, for example when batch is visible but the inspector lookup returns
        ' an empty ID, the result still holds zero counts.
        e.Result = theResults

    End Sub

    ''' <summary>
    ''' The popup is closed and the form re-enabled before anything else, so the form is usable
    ''' again whether the save failed or not.
    ''' </summary>
    Private Sub bcgWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker2.RunWorkerCompleted

        popup.Close()
        Me.Enabled = True

        If e.Error IsNot Nothing Then
            theMessage = New frmMessage
            theMessage.BannerText = "Assignments"
            theMessage.theMessage = "Unable to save the assignments. Error Message : " & e.Error.Message
            theMessage.ShowDialog()
            Exit Sub
        End If

        Dim TotalAttempts As Integer = e.Result("Attempts")
        Dim Failed As Integer = e.Result("Failed")
        ' For example, 5 attempts with 2 failures gives "Made 3 of 5 assignments." A run made up
        ' only of deletes reports "Made 0 of 0".
        Dim Succeeded As Integer = TotalAttempts - Failed
        Dim theFailedAddress As New Hashtable
        theFailedAddress = e.Result("FailedAddress")

        Dim pt5 As Point = Me.ParentForm.PointToScreen(New Point(0, 0))

        Dim x5 As Integer = CInt(pt5.X + (Me.ParentForm.Width / 2) - 150)

        Dim y5 As Integer = CInt(pt5.Y + (Me.ParentForm.Height / 2) - 150)

        Dim theLocation As Point = New Point(x5, y5)

        theMessage = New frmMessage

        theMessage.BannerText = "Assignments"

        ' creating the message
        Dim theMessage1 As String = "Made " & Succeeded & " of " & TotalAttempts & " assignments."

        If Failed > 0 Then

            theMessage1 = theMessage1 & vbCrLf & "The following assignments failed." & vbCrLf

            ' Hashtable enumeration order is not defined, so the failed addresses may be listed in
            ' a different order than they failed. Each entry's value is a PropertyID, looked up
            ' again to build its address.
            For Each entry As DictionaryEntry In theFailedAddress

                Dim theProperty As New TheProperty

                theProperty = TheProperty.getTheProperty(entry.Value)
                theMessage1 = theMessage1 & theProperty.ThePropertyAddress.AddressLine1 & " " & theProperty.ThePropertyAddress.AddressLine2 & " " & StreetSuffix.getStreetSuffix(theProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix & vbCrLf

            Next

        End If

        ' Delete failures are reported as a count only, without the properties involved.
        If e.Result("FailedDeletes") > 0 Then
            theMessage1 = theMessage1 & vbCrLf & e.Result("FailedDeletes") & " assignment deletions failed." & vbCrLf
        End If

        theMessage.theMessage = theMessage1
        theMessage.StartPosition = FormStartPosition.Manual
        theMessage.Location = theLocation
        theMessage.ShowDialog()


    End Sub




#End Region


End Class
