''' <summary>
''' Lets the user build up a structure's square footage from Square, L, T, U and No Shape pieces
''' held in a SquareFoot object, and shows them in a two-band grid of shapes and their sections.
''' Each add button, and each Edit/View button in the grid, opens the matching shape dialog and
''' stores the shape it leaves in the collections of PassOutSquareFoot; the handler then calls
''' LoadDataIntoGrid, which rebuilds the grid through createDataSet. createDataSet works out each
''' section's area, sums each shape and adds the sums into StructureSqFt. LoadDataIntoGrid zeroes
''' StructureSqFt first and copies the result to the total label and TotalSquareFoot.
''' PassInSquareFoot has to be set before the form loads, because Load copies it into
''' PassOutSquareFoot, and the result is read back from PassOutSquareFoot. If the user declines the
''' closing save prompt, PassOutSquareFoot is set to Nothing.
''' </summary>
Public Class frmSquareFootCalculator
    ''' <summary>
    ''' Handed to every shape dialog this form opens, through the dialog's Stories property, or
    ''' NumberOfStories when an existing square is edited; no calculation here reads it.
    ''' </summary>
    Public NumberOfStories As Integer
    ''' <summary>
    ''' Passed unchanged to every shape dialog opened from this form.
    ''' </summary>
    Public StructureType As String
    Public PropertyID As String
    Public AssessmentID As String
    ''' <summary>
    ''' Working SquareFoot whose shape collections the grid shows and the buttons change. Load
    ''' replaces it with PassInSquareFoot, and FormClosing sets it to Nothing when the save prompt
    ''' is declined.
    ''' </summary>
    Public PassOutSquareFoot As New BELMETEC.CALMEVIO.BELMETEC.SquareFoot
    ''' <summary>
    ''' Input SquareFoot supplied from outside the form; Load copies it into PassOutSquareFoot
    ''' before the first grid build.
    ''' </summary>
    Public PassInSquareFoot As New BELMETEC.CALMEVIO.BELMETEC.SquareFoot
    Public TheType As String
    ''' <summary>
    ''' Set True by Save and set False whenever the total label's text changes.
    ''' </summary>
    Private DidSave As Boolean = True
    ''' <summary>
    ''' Decides whether FormClosing asks to save before hiding. Load clears it after the first grid
    ''' build and Save clears it again, so while it is False closing just hides the form.
    ''' </summary>
    Private PromptMessage As Boolean = True
    ''' <summary>
    ''' Running total that createDataSet adds every shape's area into. LoadDataIntoGrid must zero it
    ''' before each rebuild, or the totals of successive rebuilds would pile up.
    ''' </summary>
    Private StructureSqFt As Double
    Private theConfirm As frmConfirm

    Private Sub frmSquareFootCalculator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Taken before the grid is built, because LoadDataIntoGrid and createDataSet read only
        ' PassOutSquareFoot.
        PassOutSquareFoot = PassInSquareFoot
        LoadDataIntoGrid()
        ' Cleared only after the first build. From here on FormClosing skips the save prompt
        ' unless something sets this True again.
        PromptMessage = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from PassOutSquareFoot and refreshes the total. Every add, edit and delete
    ''' handler ends by calling it, so the grid and the totals follow the collections after each
    ''' change.
    ''' </summary>
    Private Sub LoadDataIntoGrid()
        ' A shape dialog that ends by hiding leaves this form disabled under Mono.
        Me.Enabled = True
        ' Label and running total are reset before createDataSet runs, because createDataSet only
        ' adds into StructureSqFt.
        lbTotalSqFt.Text = "0"
        StructureSqFt = 0.0
        ' Previous layout settings are reset so that the band settings and button columns below
        ' are applied to a fresh layout on every rebuild.
        UltraGrid1.ResetDisplayLayout()

        ' createDataSet fills StructureSqFt as a side effect, so the total written at the end of
        ' this method is valid only after this call.
        UltraGrid1.DataSource = createDataSet(PassOutSquareFoot)

        UltraGrid1.DataBind()
        UltraGrid1.Rows.ExpandAll(True)

        'want to set captions and readonly fields where needed for the square shape band
        UltraGrid1.DisplayLayout.Bands(0).Columns("Column1").Header.Caption = "Shape Used"
        UltraGrid1.DisplayLayout.Bands(0).Columns("Column1").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        'total sqft for shape
        UltraGrid1.DisplayLayout.Bands(0).Columns("Column3").Header.Caption = "Total Sq Ft for shape"
        UltraGrid1.DisplayLayout.Bands(0).Columns("Column3").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Column2 holds the composite key, such as 42Square0. It is hidden but still present, and
        ' ClickCellButton reads it as Cells(1).
        UltraGrid1.DisplayLayout.Bands(0).Columns("Column2").Hidden = True

        ' The unbound button columns exist only on band 0. InitializeRow fills in their captions,
        ' and ClickCellButton tells the two apart by header caption.
        UltraGrid1.DisplayLayout.Bands(0).Columns.Add("Edit/View", "Edit/View")
        UltraGrid1.DisplayLayout.Bands(0).Columns("Edit/View").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        UltraGrid1.Rows.Band.Columns("Edit/View").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        UltraGrid1.Rows.Band.Columns("Edit/View").CellButtonAppearance.ForeColor = Color.Blue
        UltraGrid1.Rows.Band.Columns("Edit/View").CellButtonAppearance.BorderColor = Color.Black


        UltraGrid1.DisplayLayout.Bands(0).Columns.Add("Delete", "Delete")
        UltraGrid1.DisplayLayout.Bands(0).Columns("Delete").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
        UltraGrid1.Rows.Band.Columns("Delete").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
        UltraGrid1.Rows.Band.Columns("Delete").CellButtonAppearance.ForeColor = Color.Red
        UltraGrid1.Rows.Band.Columns("Delete").CellButtonAppearance.BorderColor = Color.Black

        'now we configure second band for square foot shapes.
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column1").Header.Caption = "Wing / Section"
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column1").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        'length
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column2").Header.Caption = "Length"
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column2").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        'width
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column3").Header.Caption = "Width"
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column3").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        'stories
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column4").Header.Caption = "Number of Stories"
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column4").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        'ID field
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column5").Hidden = True

        'total sqft
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column6").Header.Caption = "Total Sq Ft for section"
        UltraGrid1.DisplayLayout.Bands(1).Columns("Column6").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit

        ' Expanded again after the layout is configured, so every shape row shows its sections.
        UltraGrid1.Rows.ExpandAll(True)

        ' The Double becomes text in the current culture. Setting it fires
        ' lbTotalSqFt_TextChanged, and both that handler and FormClosing parse the text back with
        ' CDbl.
        lbTotalSqFt.Text = StructureSqFt
        ' Set directly as well, so the total is current even when the label text comes out the
        ' same as before and TextChanged does not fire.
        PassOutSquareFoot.TotalSquareFoot = StructureSqFt
    End Sub
    ''' <summary>
    ''' Opens frmSquare for a new shape and adds whatever TheSquareShape the dialog leaves, whether
    ''' or not it returned OK. Only a Nothing shape leaves the collection unchanged.
    ''' </summary>
    Private Sub btSquareShape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSquareShape.Click
        Dim theform As New frmSquare
        theform.StructureType = StructureType
        theform.Stories = NumberOfStories

        ' The dialog result is not acted on; the check on TheSquareShape below decides the
        ' outcome.
        If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If

        If theform.TheSquareShape IsNot Nothing Then
            ' Links the new shape to the SquareFoot record it is stored under before it joins the
            ' collection.
            theform.TheSquareShape.SquareFootID = PassOutSquareFoot.SquareFootID
            PassOutSquareFoot.SquareShapes.add(theform.TheSquareShape)
        End If

        ' ShowDialog does not dispose the form on close, so its shape is read first and the form
        ' is disposed here, before the grid is rebuilt.
        theform.Dispose()
        LoadDataIntoGrid()


    End Sub

    ''' <summary>
    ''' Same flow as btSquareShape_Click, with frmLShaped and the LShapes collection.
    ''' </summary>
    Private Sub btLShape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLShape.Click
        Dim theform As New frmLShaped
        theform.StructureType = StructureType
        theform.Stories = NumberOfStories

        If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If

        If theform.TheLShape IsNot Nothing Then
            theform.TheLShape.SquareFootID = PassOutSquareFoot.SquareFootID
            PassOutSquareFoot.LShapes.add(theform.TheLShape)
        End If

        theform.Dispose()
        LoadDataIntoGrid()
    End Sub

    ''' <summary>
    ''' Same flow as btSquareShape_Click, with frmTShaped and the TShapes collection.
    ''' </summary>
    Private Sub btTShape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTShape.Click
        Dim theform As New frmTShaped
        theform.StructureType = StructureType
        theform.Stories = NumberOfStories

        If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If

        If theform.TheTShape IsNot Nothing Then
            theform.TheTShape.SquareFootID = PassOutSquareFoot.SquareFootID
            PassOutSquareFoot.TShapes.add(theform.TheTShape)
        End If

        theform.Dispose()

        LoadDataIntoGrid()
    End Sub

    ''' <summary>
    ''' Same flow as btSquareShape_Click, with frmUShaped and the UShapes collection.
    ''' </summary>
    Private Sub btUShape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUShape.Click
        Dim theform As New frmUShaped
        theform.StructureType = StructureType
        theform.Stories = NumberOfStories

        If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If

        If theform.TheUShape IsNot Nothing Then
            theform.TheUShape.SquareFootID = PassOutSquareFoot.SquareFootID
            PassOutSquareFoot.UShapes.add(theform.TheUShape)
        End If

        theform.Dispose()

        LoadDataIntoGrid()
    End Sub

    ''' <summary>
    ''' Same flow as btSquareShape_Click, with frmNoShape. The dialog's NoShapeSelected is added to
    ''' NoShapes.
    ''' </summary>
    Private Sub btnNoShape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoShape.Click
        Dim theform As New frmNoShape
        theform.StructureType = StructureType
        theform.Stories = NumberOfStories

        If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If

        If theform.NoShapeSelected IsNot Nothing Then
            theform.NoShapeSelected.SquareFootID = PassOutSquareFoot.SquareFootID
            PassOutSquareFoot.NoShapes.add(theform.NoShapeSelected)
        End If

        theform.Dispose()

        LoadDataIntoGrid()
    End Sub

    ''' <summary>
    ''' Copies the label total into TotalSquareFoot, using 0 when the text is not a number. If
    ''' PromptMessage is set, it then asks whether to keep the changes.
    ''' </summary>
    Private Sub frmSquareFootCalculator_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            PassOutSquareFoot.TotalSquareFoot = CDbl(lbTotalSqFt.Text)
        Catch ex As Exception
            PassOutSquareFoot.TotalSquareFoot = CDbl(0)

        End Try


        ' Defaults to keeping the changes, so with no prompt the form just hides with
        ' PassOutSquareFoot intact.
        Dim tPromptResult As Boolean = True

        If PromptMessage = True Then
            Dim theConfirm1 As New frmConfirm
            theConfirm1.BannerText = "Square Foot Calculator"
            theConfirm1.theMessage = ""
            theConfirm1.theQuestion = "Do you want to save your changes?"
            theConfirm1.bt1Text = "Yes"
            theConfirm1.bt2Text = "No"

            ' Centres the prompt on the form and moves it 150 pixels up and left. For example, a
            ' client origin at (100, 50) on an 800 x 600 form gives (100 + 400 - 150, 50 + 300 -
            ' 150) = (350, 200).
            Dim tScreenLoc As Point = Me.PointToScreen(New Point(0, 0))
            Dim ForX As Integer = tScreenLoc.X + (Me.Width / 2 - 150)
            Dim ForY As Integer = tScreenLoc.Y + (Me.Height / 2 - 150)
            Dim ConfirmLoc As New Point(ForX, ForY)
            ' Manual start position is needed, or Location would be ignored in favour of the
            ' default placement.
            theConfirm1.StartPosition = FormStartPosition.Manual
            theConfirm1.Location = ConfirmLoc
            theConfirm1.ShowDialog()

            ' A True result keeps the changes; any other answer discards them below.
            tPromptResult = theConfirm1.theResult
            theConfirm1.Dispose()

            If tPromptResult = True Then
                tPromptResult = True
            Else
                tPromptResult = False
            End If
        End If

        ' Declining sets PassOutSquareFoot to Nothing, so no SquareFoot is left to read back from
        ' this form.
        If tPromptResult Then
            Me.Hide()
        Else
            PassOutSquareFoot = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Turns off the grid's built-in delete confirmation; deletion here goes through the Delete
    ''' button and frmConfirm.
    ''' </summary>
    Private Sub UltraGrid1_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles UltraGrid1.BeforeRowsDeleted
        e.DisplayPromptMsg = False
    End Sub

    ''' <summary>
    ''' Runs for rows of both bands. The button cells exist only on band 0, so for rows without them
    ''' the lookups throw and the empty Catch blocks skip them.
    ''' </summary>
    Private Sub UltraGrid1_InitializeRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles UltraGrid1.InitializeRow
        Try
            e.Row.Cells("Edit/View").Value = "Edit/View"
        Catch ex As Exception

        End Try

        Try
            e.Row.Cells("Delete").Value = "Delete"
        Catch ex As Exception

        End Try

        ' Locks every cell in the row, including section rows, so the grid is display-only and
        ' changes go through the shape dialogs.
        Dim theCell As Infragistics.Win.UltraWinGrid.UltraGridCell
        For Each theCell In e.Row.Cells
            theCell.Activation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        Next

    End Sub

    ''' <summary>
    ''' Handles both button columns. Delete removes the shape from its collection after a frmConfirm
    ''' prompt. Any other button is Edit/View, which reopens the shape's dialog and swaps the edited
    ''' shape in. Both paths find the shape by the ID in front of the type tag in the row's hidden
    ''' key, and both end by rebuilding the grid.
    ''' </summary>
    Private Sub UltraGrid1_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles UltraGrid1.ClickCellButton

        'If column is "Delete".. delete row and corresponding tables
        If e.Cell.Column.Header.Caption = "Delete" Then
            Dim pbText As String
            Dim theResult As Boolean = False

            ' This local hides the field of the same name for the rest of the Delete branch.
            Dim theConfirm As New frmConfirm
            theConfirm.BannerText = "Square Foot Calculator"
            theConfirm.theMessage = "This action will delete the square footage for this assessment from the database. "
            theConfirm.theQuestion = "Do you wish to continue?"
            theConfirm.bt1Text = "Yes"
            theConfirm.bt2Text = "No"

            ' Same placement as the save prompt in FormClosing: form centre less 150 pixels each
            ' way.
            Dim tScreenLoc As Point = Me.PointToScreen(New Point(0, 0))
            Dim ForX As Integer = tScreenLoc.X + (Me.Width / 2 - 150)
            Dim ForY As Integer = tScreenLoc.Y + (Me.Height / 2 - 150)
            Dim ConfirmLoc As New Point(ForX, ForY)
            theConfirm.StartPosition = FormStartPosition.Manual
            theConfirm.Location = ConfirmLoc
            theConfirm.ShowDialog()

            theResult = theConfirm.theResult
            theConfirm.Dispose()

            If theResult = True Then
                ' Cells(0) is the type text createDataSet wrote into the parent row. It must match
                ' these Case labels exactly; a row whose text matches none of them is left as it
                ' is.
                Dim pbTypeText As String = e.Cell.Row.Cells.Item(0).Text

                Select Case pbTypeText
                    Case "Square"
                        ' The key 42Square0 split on S gives 42, the SquareShapeID. This relies on
                        ' the ID text holding no capital S.
                        Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("S")
                        pbText = pbTextArray(0)
                        ' Counts items until the match so that its index can be passed to
                        ' RemoveAt. If nothing matches, the counter ends equal to the number of
                        ' square shapes.
                        Dim squareShapeCount As Integer = 0
                        For Each ss As BELMETEC.CALMEVIO.BELMETEC.SquareShape In PassOutSquareFoot.SquareShapes
                            If ss.SquareShapeID = pbText Then
                                Exit For
                            Else
                                squareShapeCount += 1

                            End If
                        Next
                        PassOutSquareFoot.SquareShapes.RemoveAt(squareShapeCount)
                    Case "L Shape"
                        ' The key 7L0 split on L gives the LShapeID 7; the index is found the same
                        ' way as for squares.
                        Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("L")
                        pbText = pbTextArray(0)
                        Dim LShapeCount As Integer = 0
                        For Each ls As BELMETEC.CALMEVIO.BELMETEC.LShape In PassOutSquareFoot.LShapes
                            If ls.LShapeID = pbText Then
                                Exit For
                            Else
                                LShapeCount += 1

                            End If
                        Next
                        PassOutSquareFoot.LShapes.RemoveAt(LShapeCount)
                    Case "T Shape"
                        ' The key 7T0 split on T gives the TShapeID 7; the index is then found by
                        ' counting up to the match.
                        Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("T")
                        pbText = pbTextArray(0)
                        Dim TShapeCount As Integer = 0
                        For Each ts As BELMETEC.CALMEVIO.BELMETEC.TShape In PassOutSquareFoot.TShapes
                            If ts.TShapeID = pbText Then
                                Exit For
                            Else
                                TShapeCount += 1

                            End If
                        Next
                        PassOutSquareFoot.TShapes.RemoveAt(TShapeCount)
                    Case "U Shape"
                        ' The key 7U0 split on U gives the UShapeID 7; the index is then found by
                        ' counting up to the match.
                        Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("U")
                        pbText = pbTextArray(0)
                        Dim UShapeCount As Integer = 0
                        For Each us As BELMETEC.CALMEVIO.BELMETEC.UShape In PassOutSquareFoot.UShapes
                            If us.UShapeID = pbText Then
                                Exit For
                            Else
                                UShapeCount += 1

                            End If
                        Next
                        PassOutSquareFoot.UShapes.RemoveAt(UShapeCount)
                    Case "No Shape"
                        ' No Shape keys look like 5NoShape3, so splitting on N leaves 5, the
                        ' NoShapeID.
                        Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("N")
                        pbText = pbTextArray(0)
                        Dim NoShapeCount As Integer = 0
                        For Each ns As BELMETEC.CALMEVIO.BELMETEC.NoShape In PassOutSquareFoot.NoShapes
                            If ns.NoShapeID = pbText Then
                                Exit For
                            Else
                                NoShapeCount += 1

                            End If
                        Next
                        PassOutSquareFoot.NoShapes.RemoveAt(NoShapeCount)
                End Select
            End If


        Else

            ' Any button other than Delete is treated as Edit/View, keyed the same way as in the
            ' Delete branch.
            Dim pbTypeText As String = e.Cell.Row.Cells.Item(0).Text

            'if Edit\View then get type of shape and call method to load that data into form
            Select Case pbTypeText

                Case "Square"
                    'get the data to pass into the form from database.

                    Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("S")
                    Dim pbText As String = pbTextArray(0)
                    ' Starts as a blank shape, and this blank is what the dialog receives if no
                    ' stored square has this ID.
                    Dim tSquareShape As New BELMETEC.CALMEVIO.BELMETEC.SquareShape
                    For Each ss As BELMETEC.CALMEVIO.BELMETEC.SquareShape In PassOutSquareFoot.SquareShapes
                        If ss.SquareShapeID = pbText Then
                            tSquareShape = ss
                            Exit For
                        End If
                    Next

                    'declare form
                    Dim theform As New frmSquare
                    theform.TheSquareShape = tSquareShape
                    theform.StructureType = StructureType
                    theform.NumberOfStories = NumberOfStories
                    tSquareShape = Nothing

                    If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    End If

                    ' A non-Nothing result replaces the stored shape: it is removed at its index
                    ' and the dialog's shape is appended. An edited shape therefore moves to the
                    ' end of its collection and of its group in the grid.
                    If theform.TheSquareShape IsNot Nothing Then

                        pbText = pbTextArray(0)

                        Dim squareShapeCount As Integer = 0
                        For Each ss As BELMETEC.CALMEVIO.BELMETEC.SquareShape In PassOutSquareFoot.SquareShapes
                            If ss.SquareShapeID = pbText Then
                                ' Exit For follows straight after the collection changes, so the
                                ' loop does not go on enumerating the modified collection.
                                PassOutSquareFoot.SquareShapes.RemoveAt(squareShapeCount)
                                PassOutSquareFoot.SquareShapes.add(theform.TheSquareShape)
                                Exit For
                            Else
                                squareShapeCount += 1

                            End If
                        Next

                    End If

                    theform.Dispose()

                Case "L Shape"
                    'get the data to pass into the form from database.

                    Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("L")
                    Dim pbText As String = pbTextArray(0)
                    ' Blank L shape is passed to the dialog when no stored LShapeID matches; the
                    ' replace step below works as in the Square case.
                    Dim tLShape As New BELMETEC.CALMEVIO.BELMETEC.LShape
                    For Each ls As BELMETEC.CALMEVIO.BELMETEC.LShape In PassOutSquareFoot.LShapes
                        If ls.LShapeID = pbText Then
                            tLShape = ls
                            Exit For
                        End If
                    Next

                    'declare form
                    Dim theform As New frmLShaped
                    theform.TheLShape = tLShape
                    theform.StructureType = StructureType
                    theform.Stories = NumberOfStories
                    tLShape = Nothing

                    If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    End If

                    If theform.TheLShape IsNot Nothing Then

                        pbText = pbTextArray(0)

                        Dim LShapeCount As Integer = 0
                        For Each ls As BELMETEC.CALMEVIO.BELMETEC.LShape In PassOutSquareFoot.LShapes
                            If ls.LShapeID = pbText Then
                                PassOutSquareFoot.LShapes.RemoveAt(LShapeCount)
                                PassOutSquareFoot.LShapes.add(theform.TheLShape)
                                Exit For
                            Else
                                LShapeCount += 1

                            End If
                        Next

                    End If

                    theform.Dispose()

                Case "T Shape"
                    'get the data to pass into the form from database.

                    Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("T")
                    Dim pbText As String = pbTextArray(0)
                    ' Blank T shape is passed to the dialog when no stored TShapeID matches; the
                    ' replace step below works as in the Square case.
                    Dim tTShape As New BELMETEC.CALMEVIO.BELMETEC.TShape
                    For Each ts As BELMETEC.CALMEVIO.BELMETEC.TShape In PassOutSquareFoot.TShapes
                        If ts.TShapeID = pbText Then
                            tTShape = ts
                            Exit For
                        End If
                    Next

                    'declare form
                    Dim theform As New frmTShaped
                    theform.TheTShape = tTShape
                    theform.StructureType = StructureType
                    theform.Stories = NumberOfStories
                    tTShape = Nothing

                    If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    End If

                    If theform.TheTShape IsNot Nothing Then

                        pbText = pbTextArray(0)

                        Dim TShapeCount As Integer = 0
                        For Each ts As BELMETEC.CALMEVIO.BELMETEC.TShape In PassOutSquareFoot.TShapes
                            If ts.TShapeID = pbText Then
                                PassOutSquareFoot.TShapes.RemoveAt(TShapeCount)
                                PassOutSquareFoot.TShapes.add(theform.TheTShape)
                                Exit For
                            Else
                                TShapeCount += 1

                            End If
                        Next

                    End If

                    theform.Dispose()
                Case "U Shape"
                    'get the data to pass into the form from database.

                    Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("U")
                    Dim pbText As String = pbTextArray(0)
                    ' Blank U shape is passed to the dialog when no stored UShapeID matches; the
                    ' replace step below works as in the Square case.
                    Dim tUShape As New BELMETEC.CALMEVIO.BELMETEC.UShape
                    For Each us As BELMETEC.CALMEVIO.BELMETEC.UShape In PassOutSquareFoot.UShapes
                        If us.UShapeID = pbText Then
                            tUShape = us
                            Exit For
                        End If
                    Next

                    'declare form
                    Dim theform As New frmUShaped
                    theform.TheUShape = tUShape
                    theform.StructureType = StructureType
                    theform.Stories = NumberOfStories
                    tUShape = Nothing

                    If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    End If

                    If theform.TheUShape IsNot Nothing Then

                        pbText = pbTextArray(0)

                        Dim UShapeCount As Integer = 0
                        For Each us As BELMETEC.CALMEVIO.BELMETEC.UShape In PassOutSquareFoot.UShapes
                            If us.UShapeID = pbText Then
                                PassOutSquareFoot.UShapes.RemoveAt(UShapeCount)
                                PassOutSquareFoot.UShapes.add(theform.TheUShape)
                                Exit For
                            Else
                                UShapeCount += 1

                            End If
                        Next

                    End If

                    theform.Dispose()
                Case "No Shape"
                    'get the data to pass into the form from database.

                    Dim pbTextArray As String() = e.Cell.Row.Cells.Item(1).Text.Split("N")
                    Dim pbText As String = pbTextArray(0)
                    ' Blank NoShape is passed to the dialog when no stored NoShapeID matches; the
                    ' replace step below works as in the Square case.
                    Dim tNoShape As New BELMETEC.CALMEVIO.BELMETEC.NoShape
                    For Each ns As BELMETEC.CALMEVIO.BELMETEC.NoShape In PassOutSquareFoot.NoShapes
                        If ns.NoShapeID = pbText Then
                            tNoShape = ns
                            Exit For
                        End If
                    Next

                    'declare form
                    Dim theform As New frmNoShape
                    theform.NoShapeSelected = tNoShape
                    theform.StructureType = StructureType
                    theform.Stories = NumberOfStories
                    tNoShape = Nothing

                    If theform.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    End If

                    If theform.NoShapeSelected IsNot Nothing Then

                        pbText = pbTextArray(0)

                        Dim NoShapeCount As Integer = 0
                        For Each ns As BELMETEC.CALMEVIO.BELMETEC.NoShape In PassOutSquareFoot.NoShapes
                            If ns.NoShapeID = pbText Then
                                PassOutSquareFoot.NoShapes.RemoveAt(NoShapeCount)
                                PassOutSquareFoot.NoShapes.add(theform.NoShapeSelected)
                                Exit For
                            Else
                                NoShapeCount += 1

                            End If
                        Next

                    End If

                    theform.Dispose()

            End Select
        End If

        'load data back into grid.
        LoadDataIntoGrid()
    End Sub

    ''' <summary>
    ''' Stores the total, turns off the closing prompt and marks the data saved before hiding. The
    ''' OK result marks the dialog as accepted.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            PassOutSquareFoot.TotalSquareFoot = CDbl(lbTotalSqFt.Text)
        Catch ex As Exception
            PassOutSquareFoot.TotalSquareFoot = CDbl(0)

        End Try
        ' Cleared so that the FormClosing run that follows the OK result skips the save prompt and
        ' keeps PassOutSquareFoot.
        PromptMessage = False
        DidSave = True
        ' Mono re-enables the forms a dialog disabled only when it closes with a result set.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Every change of the total label, including the two writes in LoadDataIntoGrid, copies it
    ''' into TotalSquareFoot and marks the data unsaved. Text that CDbl cannot parse gives 0.
    ''' </summary>
    Private Sub lbTotalSqFt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbTotalSqFt.TextChanged
        Try
            PassOutSquareFoot.TotalSquareFoot = CDbl(lbTotalSqFt.Text)
        Catch ex As Exception
            PassOutSquareFoot.TotalSquareFoot = CDbl(0)

        End Try
        DidSave = False
    End Sub

    ''' <summary>
    ''' Builds a DataSet of two tables joined by a relation: one parent row per shape and one child
    ''' row per section. Each section area is rounded to 2 places, summed into its parent row and
    ''' added to StructureSqFt. Shapes are added in the order Square, L, T, U, No Shape, which
    ''' groups them that way in the grid.
    ''' </summary>
    Private Function createDataSet(ByVal theData As BELMETEC.CALMEVIO.BELMETEC.SquareFoot) As DataSet

        Dim theDataSet As New DataSet
        ' Section areas for the L, T and U loops; theSqFt1 ends up holding the shape total.
        Dim theSqFt1, theSqFt2, theSqFt3, theSqFt4 As Double
        'create table(s)
        Dim theSquareShapeTable As New DataTable
        ' Parent table columns, added in order: type text, key, shape total. They are unnamed, so
        ' the table gives them the default names Column1 to Column3.
        Dim theSquareFootColumn1 As New DataColumn
        theSquareFootColumn1.DataType = Type.GetType("System.String")
        Dim theSquareFootColumn2 As New DataColumn
        theSquareFootColumn2.DataType = Type.GetType("System.String")

        Dim theSquareFootColumn3 As New DataColumn
        theSquareFootColumn3.DataType = Type.GetType("System.Double")

        'Create Square Child Table for information assoc. with each square
        Dim theSquareTable As New DataTable
        ' Section columns. Their variable numbers differ from the default names they receive,
        ' which follow the add order below.
        Dim theSquareColumn1 As New DataColumn
        theSquareColumn1.DataType = Type.GetType("System.Double")

        Dim theSquareColumn2 As New DataColumn
        theSquareColumn2.DataType = Type.GetType("System.Double")

        Dim theSquareColumn3 As New DataColumn
        theSquareColumn3.DataType = Type.GetType("System.Double")

        Dim theSquareColumn4 As New DataColumn
        theSquareColumn4.DataType = Type.GetType("System.String")

        Dim theSquareColumn5 As New DataColumn
        theSquareColumn5.DataType = Type.GetType("System.String")

        Dim theSquareColumn6 As New DataColumn
        theSquareColumn6.DataType = Type.GetType("System.Double")

        theSquareShapeTable.Columns.Add(theSquareFootColumn1)
        theSquareShapeTable.Columns.Add(theSquareFootColumn2)
        theSquareShapeTable.Columns.Add(theSquareFootColumn3)

        ' Description is added first, so it becomes Column1, and theSquareColumn4, the key,
        ' becomes Column5.
        theSquareTable.Columns.Add(theSquareColumn5)
        theSquareTable.Columns.Add(theSquareColumn1)
        theSquareTable.Columns.Add(theSquareColumn2)
        theSquareTable.Columns.Add(theSquareColumn3)
        theSquareTable.Columns.Add(theSquareColumn4)
        theSquareTable.Columns.Add(theSquareColumn6)

        theDataSet.Tables.Add(theSquareShapeTable)
        theDataSet.Tables.Add(theSquareTable)

        ' Links parent Column2 to child Column5, so the grid shows a shape's sections as band 1
        ' under it. Both sides hold the same ID, type tag and counter text.
        Dim theShapesDataRelation = New DataRelation("theRelation", theDataSet.Tables(0).Columns(1), theDataSet.Tables(1).Columns(4))

        theDataSet.Relations.Add(theShapesDataRelation)

        ' With constraints off, duplicate parent keys or child rows without a parent do not raise
        ' errors on Rows.Add.
        theDataSet.EnforceConstraints = False

        'Now declare data rows.
        Dim theCount As Integer = 0
        Dim tempSum As Double = 0

        'first add square footages from square shapes.
        For Each SquareShape As BELMETEC.CALMEVIO.BELMETEC.SquareShape In theData.SquareShapes
            tempSum = 0
            Dim firstShapeRow As DataRow = theSquareShapeTable.NewRow
            firstShapeRow(theSquareFootColumn1) = "Square"
            firstShapeRow(theSquareFootColumn2) = SquareShape.SquareShapeID & "Square" & CStr(theCount)

            Dim secondShapeRow As DataRow = theSquareTable.NewRow
            secondShapeRow(theSquareColumn5) = SquareShape.Description
            secondShapeRow(theSquareColumn1) = SquareShape.Length
            secondShapeRow(theSquareColumn2) = SquareShape.Width
            secondShapeRow(theSquareColumn3) = SquareShape.Stories
            ' Area is length times width times stories, rounded to 2 places; for example 24.5 x 30
            ' x 2 gives 1470.
            tempSum = Math.Round((SquareShape.Length * SquareShape.Width) * SquareShape.Stories, 2)
            secondShapeRow(theSquareColumn6) = tempSum
            secondShapeRow(theSquareColumn4) = SquareShape.SquareShapeID & "Square" & CStr(theCount)

            theSquareShapeTable.Rows.Add(firstShapeRow)
            theSquareTable.Rows.Add(secondShapeRow)

            theCount = theCount + 1
            ' For a square the shape total is its one section's area. It is written after the row
            ' is added, which the parent row still shows.
            firstShapeRow(theSquareFootColumn3) = tempSum
            StructureSqFt = StructureSqFt + tempSum

        Next

        'now the L shapes
        For Each LShape As BELMETEC.CALMEVIO.BELMETEC.LShape In theData.LShapes
            ' Reset for every L shape, so every L key ends in L0 and uniqueness rests on LShapeID
            ' alone.
            theCount = 0
            theSqFt1 = 0
            tempSum = 0
            Dim firstShapeRow As DataRow = theSquareShapeTable.NewRow
            firstShapeRow(theSquareFootColumn1) = "L Shape"
            firstShapeRow(theSquareFootColumn2) = LShape.LShapeID & "L" & CStr(theCount)

            'first add A shape info
            Dim secondShapeRow As DataRow = theSquareTable.NewRow
            secondShapeRow(theSquareColumn5) = LShape.DescriptionA
            secondShapeRow(theSquareColumn1) = LShape.LengthA
            ' The first section pairs LengthA with WidthB; the second, below, pairs LengthC with
            ' WidthC.
            secondShapeRow(theSquareColumn2) = LShape.WidthB
            secondShapeRow(theSquareColumn3) = LShape.StoriesA
            secondShapeRow(theSquareColumn4) = LShape.LShapeID & "L" & CStr(theCount)
            tempSum = Math.Round((LShape.LengthA * LShape.WidthB) * LShape.StoriesA, 2)
            secondShapeRow(theSquareColumn6) = tempSum
            theSqFt1 = tempSum 'set theSqFt1 to SQ FT for first 'box'

            'now add B shape info.
            Dim thirdShapeRow As DataRow = theSquareTable.NewRow
            thirdShapeRow(theSquareColumn5) = LShape.DescriptionB
            thirdShapeRow(theSquareColumn1) = LShape.LengthC
            thirdShapeRow(theSquareColumn2) = LShape.WidthC
            thirdShapeRow(theSquareColumn3) = LShape.StoriesB
            thirdShapeRow(theSquareColumn4) = LShape.LShapeID & "L" & CStr(theCount)

            theSquareShapeTable.Rows.Add(firstShapeRow)

            tempSum = Math.Round((LShape.LengthC * LShape.WidthC) * LShape.StoriesB, 2)
            thirdShapeRow(theSquareColumn6) = tempSum
            theSqFt2 = tempSum
            ' Shape total is the sum of both sections; for example 40 x 20 x 1 = 800 and 15 x 10 x
            ' 2 = 300 give 1100.
            theSqFt1 = theSqFt1 + theSqFt2
            firstShapeRow(theSquareFootColumn3) = theSqFt1
            StructureSqFt = StructureSqFt + theSqFt1


            theSquareTable.Rows.Add(secondShapeRow)
            theSquareTable.Rows.Add(thirdShapeRow)
            theCount = theCount + 1
        Next

        'now the T shapes
        For Each TShape As BELMETEC.CALMEVIO.BELMETEC.TShape In theData.TShapes
            ' Three sections: LengthA x WidthB x StoriesA, LengthB x WidthC x StoriesB and LengthD
            ' x WidthD x StoriesC, each rounded and then summed. The key counter resets as it does
            ' for L shapes.
            theCount = 0
            theSqFt1 = 0
            tempSum = 0
            Dim firstShapeRow As DataRow = theSquareShapeTable.NewRow
            firstShapeRow(theSquareFootColumn1) = "T Shape"
            firstShapeRow(theSquareFootColumn2) = TShape.TShapeID & "T" & CStr(theCount)

            'first add A shape info
            Dim secondShapeRow As DataRow = theSquareTable.NewRow
            secondShapeRow(theSquareColumn5) = TShape.DescriptionA
            secondShapeRow(theSquareColumn1) = TShape.LengthA
            secondShapeRow(theSquareColumn2) = TShape.WidthB
            secondShapeRow(theSquareColumn3) = TShape.StoriesA
            secondShapeRow(theSquareColumn4) = TShape.TShapeID & "T" & CStr(theCount)
            tempSum = Math.Round((TShape.LengthA * TShape.WidthB) * TShape.StoriesA, 2)
            secondShapeRow(theSquareColumn6) = tempSum
            theSqFt1 = tempSum 'set theSqFt1 to SQ FT for first 'box'

            'now add B shape info.
            Dim thirdShapeRow As DataRow = theSquareTable.NewRow
            thirdShapeRow(theSquareColumn5) = TShape.DescriptionB
            thirdShapeRow(theSquareColumn1) = TShape.LengthB
            thirdShapeRow(theSquareColumn2) = TShape.WidthC
            thirdShapeRow(theSquareColumn3) = TShape.StoriesB
            thirdShapeRow(theSquareColumn4) = TShape.TShapeID & "T" & CStr(theCount)
            tempSum = Math.Round((TShape.LengthB * TShape.WidthC) * TShape.StoriesB, 2)
            thirdShapeRow(theSquareColumn6) = tempSum

            theSqFt2 = tempSum

            'now add C shape info.
            Dim fourthShapeRow As DataRow = theSquareTable.NewRow
            fourthShapeRow(theSquareColumn5) = TShape.DescriptionC
            fourthShapeRow(theSquareColumn1) = TShape.LengthD
            fourthShapeRow(theSquareColumn2) = TShape.WidthD
            fourthShapeRow(theSquareColumn3) = TShape.StoriesC
            fourthShapeRow(theSquareColumn4) = TShape.TShapeID & "T" & CStr(theCount)
            tempSum = Math.Round((TShape.LengthD * TShape.WidthD) * TShape.StoriesC, 2)
            fourthShapeRow(theSquareColumn6) = tempSum

            theSqFt3 = tempSum


            ' For example, sections of 800, 300 and 450 give a shape total of 1550, which is also
            ' added to the structure total.
            theSqFt1 = theSqFt1 + theSqFt2 + theSqFt3
            firstShapeRow(theSquareFootColumn3) = theSqFt1
            StructureSqFt = StructureSqFt + theSqFt1

            theSquareShapeTable.Rows.Add(firstShapeRow)
            theSquareTable.Rows.Add(secondShapeRow)
            theSquareTable.Rows.Add(thirdShapeRow)
            theSquareTable.Rows.Add(fourthShapeRow)

            theCount = theCount + 1
        Next

        'now the U shapes
        For Each UShape As BELMETEC.CALMEVIO.BELMETEC.UShape In theData.UShapes
            ' Up to four sections: two wings, a connecting middle section and a triangle. The
            ' middle length is worked out from the wing lengths rather than stored.
            theCount = 0
            theSqFt1 = 0
            tempSum = 0
            Dim firstShapeRow As DataRow = theSquareShapeTable.NewRow
            firstShapeRow(theSquareFootColumn1) = "U Shape"
            firstShapeRow(theSquareFootColumn2) = UShape.UShapeID & "U" & CStr(theCount)

            'first add A shape info 1st box
            Dim secondShapeRow As DataRow = theSquareTable.NewRow
            secondShapeRow(theSquareColumn5) = UShape.DescriptionA
            secondShapeRow(theSquareColumn1) = UShape.LengthA
            secondShapeRow(theSquareColumn2) = UShape.WidthB
            secondShapeRow(theSquareColumn3) = UShape.StoriesA
            secondShapeRow(theSquareColumn4) = UShape.UShapeID & "U" & CStr(theCount)
            tempSum = Math.Round((UShape.LengthA * UShape.WidthB) * UShape.StoriesA, 2)
            secondShapeRow(theSquareColumn6) = tempSum
            theSqFt1 = tempSum 'set theSqFt1 to SQ FT for first 'box'

            'now add B shape info.
            Dim thirdShapeRow As DataRow = theSquareTable.NewRow
            thirdShapeRow(theSquareColumn5) = UShape.DescriptionB
            thirdShapeRow(theSquareColumn2) = UShape.WidthC
            thirdShapeRow(theSquareColumn3) = UShape.StoriesB
            thirdShapeRow(theSquareColumn4) = UShape.UShapeID & "U" & CStr(theCount)



            ' Middle length is the smaller of LengthA - LengthB and LengthD - LengthC; for example
            ' 50 - 30 = 20 and 45 - 20 = 25 give 20. The equal case stores x1, which is the same
            ' value.
            Dim x1 As Double = UShape.LengthA - UShape.LengthB
            Dim x2 As Double = UShape.LengthD - UShape.LengthC
            If x1 = x2 Then
                thirdShapeRow(theSquareColumn1) = x1
            Else
                thirdShapeRow(theSquareColumn1) = Math.Min(x1, x2)

            End If
            ' Reads the length back from the row, so the rounded area uses the value chosen above;
            ' length 20, WidthC 12 and StoriesB 1 give 240.
            tempSum = Math.Round(thirdShapeRow(theSquareColumn1) * UShape.WidthC * UShape.StoriesB, 2)
            thirdShapeRow(theSquareColumn6) = tempSum

            theSqFt2 = tempSum

            'now add C shape info.
            Dim fourthShapeRow As DataRow = theSquareTable.NewRow
            fourthShapeRow(theSquareColumn5) = UShape.DescriptionC
            fourthShapeRow(theSquareColumn1) = UShape.LengthD
            fourthShapeRow(theSquareColumn2) = UShape.WidthD
            fourthShapeRow(theSquareColumn3) = UShape.StoriesC
            fourthShapeRow(theSquareColumn4) = UShape.UShapeID & "U" & CStr(theCount)
            tempSum = Math.Round((UShape.LengthD * UShape.WidthD) * UShape.StoriesC, 2)
            fourthShapeRow(theSquareColumn6) = tempSum

            theSqFt3 = tempSum

            Dim fifthShapeRow As DataRow = theSquareTable.NewRow
            fifthShapeRow(theSquareColumn5) = "Additional Area (Triangle Shaped)"
            fifthShapeRow(theSquareColumn1) = UShape.InnerLength
            fifthShapeRow(theSquareColumn2) = UShape.InnerWidth
            fifthShapeRow(theSquareColumn3) = UShape.InnerStories
            fifthShapeRow(theSquareColumn4) = UShape.UShapeID & "U" & CStr(theCount)
            ' Half of the rounded inner rectangle. It is halved after rounding, so up to 3
            ' decimals can appear; for example 10 x 6 x 1 gives 30.
            tempSum = Math.Round((UShape.InnerLength * UShape.InnerWidth) * UShape.InnerStories, 2) / 2
            fifthShapeRow(theSquareColumn6) = tempSum

            theSqFt4 = tempSum
            ' The triangle counts toward the shape total even when its row is left out below.
            theSqFt1 = theSqFt1 + theSqFt2 + theSqFt3 + theSqFt4
            firstShapeRow(theSquareFootColumn3) = theSqFt1
            StructureSqFt = StructureSqFt + theSqFt1


            theSquareShapeTable.Rows.Add(firstShapeRow)
            theSquareTable.Rows.Add(secondShapeRow)
            theSquareTable.Rows.Add(thirdShapeRow)
            theSquareTable.Rows.Add(fourthShapeRow)
            ' The triangle row is shown only when its area is non-zero; at zero it adds nothing to
            ' the total anyway.
            If CDbl(fifthShapeRow(theSquareColumn6)) <> 0 Then
                theSquareTable.Rows.Add(fifthShapeRow)
            End If

            theCount = theCount + 1
        Next

        'lastly, NoShapes
        For Each noShape As BELMETEC.CALMEVIO.BELMETEC.NoShape In theData.NoShapes
            ' No Shape rows carry only a description and the stored TotalSqFt, taken without
            ' rounding. Their length, width and stories cells stay empty.
            tempSum = 0
            Dim firstShapeRow As DataRow = theSquareShapeTable.NewRow
            firstShapeRow(theSquareFootColumn1) = "No Shape"
            ' The key tag is NoShape, which ClickCellButton splits on N to get the ID back.
            firstShapeRow(theSquareFootColumn2) = noShape.NoShapeID & "NoShape" & CStr(theCount)

            Dim secondShapeRow As DataRow = theSquareTable.NewRow
            secondShapeRow(theSquareColumn5) = noShape.Description
            tempSum = noShape.TotalSqFt
            secondShapeRow(theSquareColumn6) = tempSum
            secondShapeRow(theSquareColumn4) = noShape.NoShapeID & "NoShape" & CStr(theCount)

            theSquareShapeTable.Rows.Add(firstShapeRow)
            theSquareTable.Rows.Add(secondShapeRow)

            theCount = theCount + 1
            firstShapeRow(theSquareFootColumn3) = tempSum
            StructureSqFt = StructureSqFt + tempSum
        Next
        Return theDataSet

    End Function

    ''' <summary>
    ''' Computes a U shape's total from its dimensions: both wing areas rounded to 2 places, plus
    ''' the middle. When the two leg differences differ, the middle uses the shorter one, and the
    ''' leftover strip counts as a triangle at half its area, neither value rounded. Unlike
    ''' createDataSet, the triangle comes from the leg difference here, not from InnerLength and
    ''' InnerWidth.
    ''' </summary>
    Private Function getUShapeSqFt(ByVal theUShape As BELMETEC.CALMEVIO.BELMETEC.UShape) As Double
        Dim TotalUSqFt As Double = 0

        Dim BoxTwoThreeAndFSqFt As Double = 0

        Dim Box4SqFt As Double = 0
        Dim BoxFSqFt As Double = 0
        Dim length As Double = 0
        Dim width As Double = 0
        Dim stories As Double = 0


        Dim Box1SqFt As Double = 0
        Dim Box2And3SqFt As Double = 0
        Dim LenghtOne As Double
        Dim LengthTwo As Double
        Dim lowerLenght As Double
        Dim highLenght As Double

        Box1SqFt = Math.Round((theUShape.WidthB * theUShape.LengthA) * theUShape.StoriesA, 2)

        Box4SqFt = Math.Round((theUShape.WidthD * theUShape.LengthD) * theUShape.StoriesC, 2)

        LenghtOne = theUShape.LengthA - theUShape.LengthB
        LengthTwo = theUShape.LengthD - theUShape.LengthC

        ' Equal differences leave no strip, so BoxFSqFt stays 0 and only the rounded middle area
        ' is added.
        If LenghtOne = LengthTwo Then
            Box2And3SqFt = Math.Round((theUShape.WidthC * LenghtOne) * theUShape.StoriesB, 2)

        Else

            ' For example, differences 20 and 25 give a lower length of 20 and a higher one of 25,
            ' so with WidthC 12 and StoriesB 1 the middle is 240.
            lowerLenght = Math.Min(LenghtOne, LengthTwo)
            highLenght = Math.Max(LenghtOne, LengthTwo)


            Dim tempLSqFt As Double = lowerLenght * theUShape.WidthC
            Box2And3SqFt = tempLSqFt * theUShape.StoriesB

            ' Strip of WidthC by the length difference, counted at half; 12 x 5 x 0.5 x 1 = 30.
            Dim tempLSqFtB As Double = theUShape.WidthC * (highLenght - lowerLenght)
            BoxFSqFt = 0.5 * (tempLSqFtB) * theUShape.StoriesB
            stories = theUShape.StoriesB
            length = (highLenght - lowerLenght)
            width = theUShape.WidthC


        End If

        ' Sum of both wings, the middle and the triangle; with wings of 800 and 450 and the
        ' figures above this is 800 + 240 + 450 + 30 = 1520.
        TotalUSqFt = (Box1SqFt + Box2And3SqFt + Box4SqFt + BoxFSqFt)


        Return TotalUSqFt
    End Function

End Class
