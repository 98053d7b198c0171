''' <summary>
''' Shows every assignment in a grid, opens an assignment's details on a double-click, and exports
''' the grid to a spreadsheet on the desktop. On load the database type is read once, and
''' generateAssignments uses it to fetch from the server or the local store. formatData turns the
''' collection into a five-column table of strings, and the grid binds to it. Column 0 holds the
''' assignment ID: it is hidden in the grid but read back on a double-click to open
''' frmAssignmentDetails. The form sets its Name on load and clears it on dispose, and it refreshes
''' the MDI parent's status bar both times.
''' </summary>
Public Class frmSearchAssignments
    Dim isLoading As Boolean
    Dim theDataBaseType As String
    Dim theMessage As frmMessage

    Private Sub frmSearchAssignments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Name = "frmSearchAssignments"
        Call frmMDIParent.loadStatusBar()
        ' The type is read once for the form's lifetime, and any value other than "Server" takes
        ' the local branch in generateAssignments.
        theDataBaseType = BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.getDataBaseType().DataBaseType

        generateAssignments()
    End Sub

    Private Sub generateAssignments()
        ' Both branches bind and lay out the grid the same way. Only this server branch also looks
        ' up inspectors on the server and warns when the list is empty; the local branch shows an
        ' empty grid with no message.
        If theDataBaseType = "Server" Then
            Dim Assignments As BELMETEC.CALMEVIO.BELMETEC.AssignmentCollection = New BELMETEC.CALMEVIO.BELMETEC.AssignmentCollection
            Assignments = BELMETEC.CALMEVIO.BELMETEC.Assignment.getAllAssignmentsFromServer()
            Dim tempTable As DataTable = New DataTable()
            tempTable = formatData(Assignments, "Server")
            Me.UltraGrid1.DataSource = tempTable
            Me.UltraGrid1.DataBind()
            ' These indices follow the column order built in formatData: 0 ID, 1 Status, 2
            ' inspector, 3 owner, 4 address. Reordering the columns there means changing these
            ' lines, both in this branch and in the local one.
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Width = 150
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Width = 150
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(3).Width = 150
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(4).Width = 450
            Me.UltraGrid1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Vertical

            ' The dialog is modal, so the empty grid stays behind it until the user dismisses it.
            If Assignments.Count = 0 Then
                theMessage = New frmMessage
                theMessage.BannerText = "Search Assignments"
                theMessage.theMessage = "No Assignments Found"
                theMessage.ShowDialog()
            End If
        Else
            Dim Assignments As BELMETEC.CALMEVIO.BELMETEC.AssignmentCollection = New BELMETEC.CALMEVIO.BELMETEC.AssignmentCollection
            Assignments = BELMETEC.CALMEVIO.BELMETEC.Assignment.getAllAssignments()
            Dim tempTable As DataTable = New DataTable()
            tempTable = formatData(Assignments, "Local")
            Me.UltraGrid1.DataSource = tempTable
            Me.UltraGrid1.DataBind()
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Hidden = True
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Width = 150
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Width = 150
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(3).Width = 150
            Me.UltraGrid1.DisplayLayout.Bands(0).Columns(4).Width = 450
            Me.UltraGrid1.DisplayLayout.Scrollbars = Infragistics.Win.UltraWinGrid.Scrollbars.Vertical
        End If
    End Sub

    ''' <summary>
    ''' Rows are filled by position, and the grid layout and the double-click handler also depend on
    ''' this column order, so keep the five columns in this sequence.
    ''' </summary>
    Private Function formatData(ByVal theAssignments As BELMETEC.CALMEVIO.BELMETEC.AssignmentCollection, ByVal DBType As String) As DataTable
        Dim tempCol As DataColumn
        Dim theTable As DataTable = New DataTable()
        tempCol = New DataColumn()
        tempCol.ColumnName = "AssignmentID"
        tempCol.DataType = System.Type.GetType("System.String")
        theTable.Columns.Add(tempCol)
        Dim tempCol1 As DataColumn
        tempCol1 = New DataColumn()
        tempCol1.ColumnName = "Status"
        tempCol1.DataType = System.Type.GetType("System.String")
        theTable.Columns.Add(tempCol1)
        Dim tempCol4 As DataColumn
        tempCol4 = New DataColumn()
        tempCol4.ColumnName = "Inspector's Name"
        tempCol4.DataType = System.Type.GetType("System.String")
        theTable.Columns.Add(tempCol4)
        Dim tempCol2 As DataColumn
        tempCol2 = New DataColumn()
        tempCol2.ColumnName = "Owner's Name"
        tempCol2.DataType = System.Type.GetType("System.String")
        theTable.Columns.Add(tempCol2)
        Dim tempCol3 As DataColumn
        tempCol3 = New DataColumn()
        tempCol3.ColumnName = "Address"
        tempCol3.DataType = System.Type.GetType("System.String")
        theTable.Columns.Add(tempCol3)

        For Each theAssignment As BELMETEC.CALMEVIO.BELMETEC.Assignment In theAssignments
            Dim tempRow As DataRow = theTable.NewRow()
            tempRow(0) = theAssignment.AssignmentID
            tempRow(1) = theAssignment.CurrentStatus
            ' Only the exact string "Local" uses the local inspector lookup; any other DBType goes
            ' to the server.
            If DBType = "Local" Then
                tempRow(2) = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getFieldInspector(theAssignment.FieldInspectorID).FieldInspectorName
            Else
                tempRow(2) = BELMETEC.CALMEVIO.BELMETEC.FieldInspector.getFieldInspectorFromServer(theAssignment.FieldInspectorID).FieldInspectorName
            End If
            ' The owner's name comes from the property address, with first and last name joined by
            ' one space.
            tempRow(3) = theAssignment.wProperty.ThePropertyAddress.FirstName + " " + theAssignment.wProperty.ThePropertyAddress.LastName
            tempRow(4) = theAssignment.wProperty.ThePropertyAddress.AddressLine1 + " " + theAssignment.wProperty.ThePropertyAddress.AddressLine2 + " " + BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix(theAssignment.wProperty.ThePropertyAddress.StreetSuffixID).StreetSuffix + ", " + theAssignment.wProperty.ThePropertyAddress.City
            theTable.Rows.Add(tempRow)
        Next

        Return theTable
    End Function

    Private Sub UltraGrid1_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles UltraGrid1.DoubleClickCell
        Cursor = Cursors.WaitCursor
        Dim theAssignmentDetails As frmAssignmentDetails = New frmAssignmentDetails
        ' Cells(0) is the hidden AssignmentID column, passed to the details form as text.
        theAssignmentDetails.AssignmentID = e.Cell.Row.Cells(0).Value.ToString()
        theAssignmentDetails.MdiParent = My.Forms.frmMDIParent
        theAssignmentDetails.Show()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        Dim messageLocation, parentCorner, parentCentre, tempPoint1 As Drawing.Point
        ' The path ends in a backslash so the file name can be appended directly. CreateDirectory
        ' does nothing if the desktop folder already exists.
        Dim tempString As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop) & "\"
        System.IO.Directory.CreateDirectory(tempString)
        ' CheckFileName returns only a file name that does not yet exist on the desktop, not the
        ' full path.
        Dim theFileName As String = CheckFileName("AssignmentData")
        UltraGridExcelExporter1.Export(Me.UltraGrid1, tempString & theFileName)
        messageLocation = New Drawing.Point()

        ' The dialog's top-left corner is placed at the centre of the MDI parent in screen
        ' coordinates. For example, a parent at (100,50) that is 800x600 gives (500,350).
        parentCorner = frmMDIParent.PointToScreen(New Drawing.Point(0, 0))
        parentCentre.X = parentCorner.X + (My.Forms.frmMDIParent.Width / 2)
        parentCentre.Y = parentCorner.Y + (My.Forms.frmMDIParent.Height / 2)
        messageLocation.X = parentCentre.X
        messageLocation.Y = parentCentre.Y

        ' This uses the default instance of frmMessage, unlike the new instance created in
        ' generateAssignments.
        My.Forms.frmMessage.BannerText = "Assignment Data"
        My.Forms.frmMessage.theMessage = "The data has been save here : " & tempString & theFileName
        My.Forms.frmMessage.StartPosition = FormStartPosition.Manual
        My.Forms.frmMessage.Location = messageLocation
        My.Forms.frmMessage.ShowDialog()

        Me.Cursor = Cursors.Default

        Me.Close()

    End Sub

    ''' <summary>
    ''' Tries the base name with ".xls" first, then "_2.xls", "_3.xls" and so on, and returns the
    ''' first name not found on the desktop; "_1" is never produced. For example, if
    ''' AssignmentData.xls and AssignmentData_2.xls exist, it returns AssignmentData_3.xls.
    ''' </summary>
    Private Function CheckFileName(ByVal theFileName As String) As String
        Dim tempbool As Boolean = False
        Dim tempString As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)
        tempString = tempString & "\" + theFileName
        Dim theCounter As Integer = 1
        Dim theNewFileName As String = ""
        Do
            If theCounter = 1 Then
                If System.IO.File.Exists(tempString & ".xls") Then
                    theCounter += 1
                Else
                    theFileName = theFileName & ".xls"
                    tempbool = True
                End If
            Else
                If System.IO.File.Exists(tempString & "_" & CStr(theCounter) & ".xls") Then
                    theCounter += 1
                Else
                    theFileName = theFileName & "_" & CStr(theCounter) & ".xls"
                    tempbool = True
                End If
            End If

        Loop Until tempbool = True

        Return theFileName

    End Function

    ''' <summary>
    ''' Mirrors the load handler by clearing the Name set there and refreshing the parent's status
    ''' bar again.
    ''' </summary>
    Private Sub frmSearchAssignments_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Me.Name = Nothing
        frmMDIParent.loadStatusBar()
    End Sub

End Class
