''' <summary>
''' Imports property records from a Jet (Access) database file named by SourcePath into the
''' application's BELMETEC property store, in two background phases. Loading the form starts
''' bcgWorker1, which builds the lists of known source columns, finds any extra columns in
''' tblProject, tblRefinementData and tblPercentageBreakdown, and loads a nine-column summary of
''' every tblProject row. Its completion handler binds that summary to uwgImport with an added
''' checkbox column and, when extra columns were found, builds a drag-and-drop panel for mapping
''' them onto custom fields. Clicking btImport starts bcgWorker, whose importData turns each checked
''' row into a saved TheProperty with its square footage and mapped custom-field values. The
''' extra-column list, the whichTable map and the mapping grid are all filled by the first phase and
''' read by the second, so the preview must finish before an import runs.
''' </summary>
Public Class frmImportRSDE
    ''' <summary>
    ''' Backing table for DataGridView1: an unnamed hidden ID column, the existing custom-field
    ''' name, and the source column dropped onto it. BuildCustomFieldInterface fills it and
    ''' importData reads it through the grid.
    ''' </summary>
    Dim theData As New System.Data.DataTable
    ''' <summary>
    ''' Full path of the Jet database file. It must be set before the form loads, because the load
    ''' handler immediately starts the worker that opens it.
    ''' </summary>
    Public SourcePath As String
    Public selPath As String = ""
    Public ErrorContinue As Boolean

    Dim doPrompt As Boolean
    Dim ProjectDT As New DataTable
    Dim PercentBreakdownDT As New DataTable
    Dim RefinementDT As New DataTable
    ''' <summary>
    ''' Gets its four columns in PopulateRecords only when the table has none yet, so a caller may
    ''' supply it with a schema already in place.
    ''' </summary>
    Public customFieldDT As New DataTable
    ''' <summary>
    ''' Summary rows (ProjectID plus eight owner and inspector columns) that become uwgImport's data
    ''' source. The column count fixes the checkbox cell index used in importData.
    ''' </summary>
    Dim ImportDT As New DataTable
    ''' <summary>
    ''' Loop flag for PopulateRecords: it stays Nothing until a project row is found or the search
    ''' reaches ID 0 and sets it to "NoData".
    ''' </summary>
    Dim ValidData As String = Nothing
    Dim theErrors As String = ""
    Dim ExistingProjectInfo As New DataTable
    ''' <summary>
    ''' Comma list of tblProject columns handled by the import code itself. Any tblProject column
    ''' whose name is not in this list, compared exactly and case-sensitively through
    ''' ArrayList.Contains, is offered as a custom field. "%OfExistingImprovements" is one entry
    ''' because the split is on commas only.
    ''' </summary>
    Dim ProjectString As String = "ProjectID,Subdivision,ParcelNumber,LotNumber,Latitude," & _
                    "Longitude,Elevation,Datum,CommunityName,OwnerFirstName,OwnerLastName,OwnerAddressNumber,OwnerAddressStreet,OwnerCity,OwnerState,OwnerZip,OwnerPhone,OwnerCounty,MailingAddressFirstName,MailingAddressLastName,MailingAddressNumber,MailingAddressStreet,MailingCity,MailingState,MailingZip,MailingPhone,MailingCounty,CareOf,DateOfConstruction,DurationOfFlood," & _
                    "DateOfDamage,CauseOfDamage,ResidenceInformation,Type,Quality,Style,MobileHome,InspectorName,InspectionDate,InspectorPhone,FloorElevation,CommunityNumber,PanelNumber,Suffix,FIRMDate,FirmZone,BaseFloodElevation,RegulatoryFloodway,CommunityUse,ReviewCode,%OfExistingImprovements,ReplacementCost,FloodElevation,TotalAdjustments" & _
                    ",EstimatedReplacementCost,ContractorEstimate,TaxAssess,PerFactorAdj,AdjTaxAssessValue,DamageDetermination,Manufacturer,ManufacturerSerial,ModelYear,TiedownType,Condition,Appraisal,optDamages,optStructureValue,CommunityEstimate"
    ''' <summary>
    ''' Filled from ProjectString by bcgWorker1_DoWork before getCustomFields compares source
    ''' columns against it.
    ''' </summary>
    Dim ProjectColumns As New ArrayList
    ''' <summary>
    ''' Known tblRefinementData columns; any other column in that table becomes a custom-field
    ''' candidate tagged "Refinement".
    ''' </summary>
    Dim RefinementString As String = "ProjectID,Stories,Length,Width,SquareFootage,SqFtCost,LocalMult,CurrentMult," & _
                "RoofingUnitCost,HeatingUnitCost,FloorCoverSqFt,FloorCoverUnitCost,ApplicancesUnitCost,FireplaceUnitCost,PorchSqFt,PorchUnitCost,GarageSqFt,GarageUnitCost,FoundationSqFt,FoundationUnitCost,AddRefineDesc1,AddRefineDesc2," & _
                "AddRefineDesc3,AddRefineSqFt1,AddRefineSqFt2,AddRefineSqFt3,AddRefineUnitCost1,AddRefineUnitCost2,AddRefineUnitCost3,LumpSumDesc1,LumpSumDesc2,LumpSumUnitCost1,LumpSumUnitCost2," & _
                "ExpandoUnitCost,CarportUnitCost,OpenPorchUnitCost,EnclosedPorchUnitCost,DecksUnitCost,SkirtingUnitCost,ExpandoSqFt,CarportSqFt,OpenPorchSqFt,EnclosedporchSqFt,DeckSqFt,SkirtingSqFt,Depreciation," & _
                "OtherDepreciation,ReplacementCost,BasementCost,RoofingSqFt,HeatingCoolingSqFt,BuiltInSqFt,FireplacesSqFt,BasementSqFt,BasementUnitCost,ApplicancesSqFt,ReferenceName,PublicationDate"
    Dim RefinementColumns As New ArrayList

    ''' <summary>
    ''' Known tblPercentageBreakdown columns. ProjectID appears in all three lists, so the shared
    ''' key is never offered as a custom field.
    ''' </summary>
    Dim BreakdownString As String = "ProjectID,Overhead,ExcavationDamage,LumberRoughDamage,CarpenterRoughDamage,RoofingDamage,InsulationDamage,ExteriorDamage,InteriorDamage,DoorsDamage,LumberFinishDamage,CarpenterFinishDamage,HardwareRoughDamage,HardwareFinishDamage,CabinetsDamage,FloorDamage,PlumbingDamage,BathroomDamage,ElectricalDamage,LightDamage,AppliancesDamage,HeatingDamage,PaintingDamage,SewerDamage,SkirtingUnitCost,SkirtingDamage,TotalDamages"
    Dim BreakdownColumns As New ArrayList
    ''' <summary>
    ''' One row per non-standard source column, with columns ImportYesNo, cfName, theTable and
    ''' theMap. BuildCustomFieldInterface makes one draggable label from each row's cfName.
    ''' </summary>
    Dim theCustomFields As New DataTable
    Dim CustomFieldData As New DataTable
    ''' <summary>
    ''' Maps each non-standard column name to the table it came from, so GetTheValue knows where to
    ''' query. Hashtable.Add throws on a repeated key, so an unlisted column name that occurs in two
    ''' of the tables makes getCustomFields throw, and PopulateRecords then reports "General Error".
    ''' </summary>
    Dim whichTable As New Hashtable

    Dim popup As frmProcessing
    Dim theMessage As frmMessage
    ''' <summary>
    ''' Read from frmMDIParent when the form instance is constructed, and stamped on every imported
    ''' property as OriginalDataBaseID.
    ''' </summary>
    Dim theDataBaseID As String = frmMDIParent.theDataBase.DataBaseID

    Private Sub frmImportRSDE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set explicitly so that error reports published through ErrorWriter carry this form's
        ' name.
        Me.Name = "frmImportRSDE"
        frmMDIParent.loadStatusBar()

        ' RunWorkerAsync throws if the worker is still busy. In that case the earlier run is only
        ' asked to cancel, and the user is told to retry instead of a second run starting.
        If bcgWorker1.IsBusy Then
            bcgWorker1.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")
        Else
            popup = New frmProcessing
            ' Centres a 300 by 300 popup on the parent form. For a parent at screen point (100,
            ' 50) that is 800 by 600, x = 100 + 400 - 150 = 350 and y = 50 + 300 - 150 = 200.
            Dim MyPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim cpntx, cpnty As Integer
            cpntx = MyPoint.X + (Me.ParentForm.Width / 2) - (300 / 2)
            cpnty = MyPoint.Y + (Me.ParentForm.Height / 2) - (300 / 2)
            Dim popupPoint As New Point(cpntx, cpnty)
            popup.BannerText = "Importing Data..."
            popup.Show()
            ' The location is applied after Show, so the popup appears first and is then moved to
            ' the centred point.
            popup.Location = popupPoint
            ' The work runs on a thread-pool thread. The UI is updated only in
            ' bcgWorker1_RunWorkerCompleted, which reads the status string that PopulateRecords
            ' puts in e.Result.
            bcgWorker1.RunWorkerAsync()

        End If
    End Sub

    Private Sub bcgWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker1.DoWork
        ' The three known-column lists must exist before PopulateRecords calls getCustomFields,
        ' since every source column is checked against them. They are appended to on each run, and
        ' this form starts the run once per load.
        Dim theProject() As String = ProjectString.Split(",")
        For Each projectItem As String In theProject
            ProjectColumns.Add(projectItem)
        Next

        Dim theArr() As String = BreakdownString.Split(",")
        Dim theItem As String
        For Each theItem In theArr
            BreakdownColumns.Add(theItem)
        Next
        Dim arr() As String = RefinementString.Split(",")
        Dim arritem As String
        For Each arritem In arr
            RefinementColumns.Add(arritem)
        Next

        ' PopulateRecords always sets e.Result to "Imported", "InvalidDB" or "General Error",
        ' because its own catch handles failures.
        PopulateRecords(e)
    End Sub

    Private Sub bcgWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker1.RunWorkerCompleted
        Dim res As String
        res = e.Result
        Try


            ' Each status string selects one UI outcome. A value matching no case shows nothing,
            ' and the popup is still disposed after the Try.
            Select Case res
                Case "Imported"
                    uwgImport.DataSource = ImportDT
                    uwgImport.DataBind()
                    ' The checkbox column is unbound and added after DataBind, so it follows the
                    ' nine query columns at cell index 9, the index importData reads.
                    ' VisiblePosition only moves it on screen and leaves that index unchanged.
                    uwgImport.DisplayLayout.Bands(0).Columns.Add("Import This Record")
                    uwgImport.DisplayLayout.Bands(0).Columns("Import This Record").Header.VisiblePosition = 1
                    uwgImport.DisplayLayout.Bands(0).Columns("Import This Record").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
                    Dim myEnumer As Infragistics.Win.UltraWinGrid.RowEnumerator = uwgImport.DisplayLayout.Rows.GetEnumerator
                    Dim nextRow As Infragistics.Win.UltraWinGrid.UltraGridRow
                    ' Every row starts unchecked, so nothing is imported until the user ticks rows
                    ' or uses Select All.
                    While myEnumer.MoveNext
                        nextRow = myEnumer.Current
                        nextRow.Cells("Import This Record").Value = False
                    End While
                    ' The import button is shown only when at least one summary row exists. An
                    ' empty source hides the grid instead.
                    If uwgImport.Rows.Count > 0 Then
                        btImport.Visible = True
                    Else
                        uwgImport.Visible = False
                    End If

                    ' The mapping panel is built only when getCustomFields found columns outside
                    ' the known lists.
                    If theCustomFields.Rows.Count > 0 Then
                        BuildCustomFieldInterface()
                    End If
                    popup.Close()
                Case "InvalidDB"
                    popup.Close()
                    theMessage = New frmMessage
                    theMessage.BannerText = "Import RSDE Properties"
                    theMessage.theMessage = "The database was not found in the root of the C drive. Use the 'HD' button on the RSDE 2.2 application, this will save the data in the root of 'C'. Further, don't move the file that will be created."
                    theMessage.ShowDialog()
                    theMessage.Dispose()
                Case "General Error"
                    popup.Close()
                    theMessage = New frmMessage
                    theMessage.BannerText = "Import RSDE Properties"
                    theMessage.theMessage = "There was an error. please try again."
                    theMessage.ShowDialog()
                    theMessage.Dispose()
            End Select
        Catch ex As Exception
            ' Failures while binding are logged through ErrorWriter with the form name, time,
            ' stack trace and source, the same record used throughout this form, and the user sees
            ' a generic retry message.
            Dim toShowName As New Collections.Specialized.NameValueCollection

            toShowName.Add("Form Name", Me.Name)
            toShowName.Add("Date / Time", Now)
            toShowName.Add("Stack Trace", ex.StackTrace)
            toShowName.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, toShowName)

            popup.Close()
            theMessage = New frmMessage
            theMessage.BannerText = "Import RSDE Properties"
            theMessage.theMessage = "There was an error. please try again."
            theMessage.ShowDialog()
            theMessage.Dispose()

        End Try
        popup.Dispose()
    End Sub

    Private Sub btImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btImport.Click
        ' The import uses a second worker, separate from the preview worker, with the same busy
        ' check and centred popup as the load handler.
        If bcgWorker.IsBusy Then
            bcgWorker.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Property Preview")
        Else
            popup = New frmProcessing
            Dim MyPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim cpntx, cpnty As Integer
            cpntx = MyPoint.X + (Me.ParentForm.Width / 2) - (300 / 2)
            cpnty = MyPoint.Y + (Me.ParentForm.Height / 2) - (300 / 2)
            Dim popupPoint As New Point(cpntx, cpnty)
            popup.BannerText = "Importing Data..."
            popup.Show()
            popup.Location = popupPoint
            bcgWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Treats the last space-separated word of a street as its suffix and returns a Hashtable with
    ''' "Name" and "Suffix". For "Oak Ridge Road", the suffix ID comes from getStreetSuffix("Road").
    ''' The last slot is then blanked and every slot is joined with a leading space, so Name becomes
    ''' " Oak Ridge " with spaces at both ends. A single word such as "Main", or an empty string,
    ''' comes back unchanged with suffix 203.
    ''' </summary>
    Private Function tryStreetSuffixParse(ByVal theStreet As String) As Hashtable
        Dim parseHash As New Hashtable

        ' Spaces become "|" before splitting, so repeated inner spaces leave empty elements. "Oak
        ' Ave" splits to "Oak", "" and "Ave", and the name then carries the extra space.
        theStreet = theStreet.Trim.Replace(" ", "|")
        Dim arr() As String = theStreet.Split("|")
        Dim Suffix As Integer
        Dim theName As String = ""

        If arr.Length < 2 Then
            parseHash.Item("Name") = theStreet
            parseHash.Item("Suffix") = 203
            Return parseHash
        End If
        Suffix = getStreetSuffix(arr(arr.Length - 1))
        parseHash.Item("Suffix") = Suffix
        arr(arr.Length - 1) = ""
        For i As Integer = 0 To arr.Length - 1
            theName += " " + arr(i)
        Next
        ' A suffix lookup that yields 0 is replaced with 203, the same fallback used for
        ' single-word streets, so callers always get a nonzero ID.
        If parseHash.Item("Suffix") = 0 Then
            parseHash.Item("Suffix") = 203
        End If
        parseHash.Item("Name") = theName
        Return parseHash
    End Function

    ''' <summary>
    ''' Tries the word as a full suffix name first. When that lookup yields 203, it retries the word
    ''' as an abbreviation through checkForAbb, so 203 acts as the not-found result in this chain.
    ''' </summary>
    Private Function getStreetSuffix(ByVal workingSuffix As String) As Integer
        Dim Suffix As Integer = -1
        Suffix = BELMETEC.CALMEVIO.BELMETEC.StreetSuffix.getStreetSuffix_Name(workingSuffix).StreetSuffixID

        If Suffix = 203 Then
            Suffix = checkForAbb(workingSuffix)
        End If

        Return Suffix
    End Function

    ''' <summary>
    ''' Cuts the word at its first dot before the abbreviation lookup, so "St." is looked up as
    ''' "St". A dot at position 0 is not above 0, so ".St" is looked up whole.
    ''' </summary>
    Private Function checkForAbb(ByVal workingSuffix As String) As Integer
        Dim Suffix As Integer = 203
        Dim abbStopper As Integer
        Dim theAbb As String = ""

        abbStopper = 0

        abbStopper = workingSuffix.IndexOf(".")

        If abbStopper > 0 Then
            theAbb = workingSuffix.Remove(abbStopper)
        Else
            theAbb = workingSuffix
        End If

        Return BELMETEC.CALMEVIO.BELMETEC.StreetSuffixAbbDB.getStreetSuffixAbbByAdd(theAbb).StreetSuffixID
    End Function

    ''' <summary>
    ''' Runs on the preview worker thread. getCustomFields reads all three source tables first, so
    ''' any failure there also lands in this method's catch. The method then locates the highest
    ''' existing ProjectID, loads that single row into ProjectDT, and loads the summary of every
    ''' project into ImportDT.
    ''' </summary>
    Private Sub PopulateRecords(ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim ProjectID As Integer = 0
        ValidData = Nothing
        Try


            getCustomFields()

            Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & SourcePath & "'"
            Dim pathConnection As New OleDb.OleDbConnection(strConnection)
            If System.IO.File.Exists(SourcePath) = True Then
                Dim DBSelectCmd As OleDb.OleDbCommand

                Dim foundonce As Boolean = False
                Dim maxProjectID As Integer = 0
                ' Asks for MAX(ProjectID), then probes IDs downward from it until one has a row.
                ' With a maximum of 42, the first probe finds ID 42, sets ProjectID to 42 and
                ' jumps to ruok. The maximum is taken from existing rows, so the first probe
                ' normally succeeds.
                While ValidData Is Nothing
                    pathConnection.Open()
                    Dim countquery As String = "SELECT MAX(ProjectID) AS 'ProjectID' FROM tblProject"
                    Dim Cntcmd As New OleDb.OleDbCommand(countquery, pathConnection)
                    Dim datareader As OleDb.OleDbDataReader = Cntcmd.ExecuteReader(System.Data.CommandBehavior.SequentialAccess)

                    While datareader.Read
                        ' The reader column is looked up by the alias exactly as written in the
                        ' query, quotes included. On an empty tblProject, MAX returns NULL,
                        ' assigning it to the Integer throws, and the result is "General Error".
                        maxProjectID = datareader("'ProjectID'")
                    End While
                    If maxProjectID > 0 Then
                        For i As Integer = maxProjectID To 0 Step -1
                            ' A Jet connection cannot run a second command while this reader is
                            ' open, so it is closed before the first probe. Closing it again on
                            ' later iterations has no effect.
                            datareader.Close()


                            Dim selFirstRecQuery As String = "SELECT ProjectID FROM tblProject WHERE ProjectID = " & i
                            Dim firstCmd As New OleDb.OleDbCommand(selFirstRecQuery, pathConnection)

                            Dim firstDR As OleDb.OleDbDataReader = firstCmd.ExecuteReader(System.Data.CommandBehavior.SequentialAccess)
                            If firstDR.HasRows Then
                                foundonce = True
                            End If
                            firstDR.Close()


                            If foundonce Then
                                ValidData = True

                                ProjectID = i
                                ' GoTo leaves both the For and the While at once, skipping the
                                ' remaining probes and the ValidData test.
                                GoTo ruok
                            End If
                            foundonce = False

                            ' Reaching ID 0 without a hit sets "NoData", which ends the While with
                            ' ProjectID still 0, so the empty-data branch below is taken.
                            If i = 0 Then
                                ValidData = "NoData"
                            End If
                        Next
                    End If
                End While
ruok:
                If ProjectID > 0 Then

                    ' The four-column schema is added only when customFieldDT has no columns, so a
                    ' second call or a caller-supplied schema does not collide with existing
                    ' column names.
                    If customFieldDT.Columns.Count < 1 Then
                        Dim CustomField As DataColumn = New DataColumn("theName")
                        Dim theCustomFieldID As DataColumn = New DataColumn("CustomFieldID")
                        Dim theCustomFieldShow As DataColumn = New DataColumn("CustomFieldShow")
                        Dim theCustomFieldTable As DataColumn = New DataColumn("TheTable")

                        CustomField.DataType = Type.GetType("System.String")
                        theCustomFieldID.DataType = Type.GetType("System.Int32")
                        theCustomFieldShow.DataType = Type.GetType("System.Boolean")
                        theCustomFieldTable.DataType = Type.GetType("System.String")

                        customFieldDT.Columns.Add(CustomField)
                        customFieldDT.Columns.Add(theCustomFieldID)
                        customFieldDT.Columns.Add(theCustomFieldShow)
                        customFieldDT.Columns.Add(theCustomFieldTable)
                    End If

                    ' Loads only the newest project row into ProjectDT. The preview grid is filled
                    ' from the separate summary query below.
                    DBSelectCmd = New OleDb.OleDbCommand("SELECT * FROM tblProject WHERE ProjectID = " & ProjectID, pathConnection)
                    Dim DBDataReader As OleDb.OleDbDataReader = DBSelectCmd.ExecuteReader(System.Data.CommandBehavior.SequentialAccess)
                    Dim ProjectDA = New OleDb.OleDbDataAdapter(DBSelectCmd)

                    ProjectDT.Load(DBDataReader)
                    DBDataReader.Close()

                    ' The select list ends in a comma, and the empty WHERE text adds nothing to
                    ' it. p - 1 is the index of that trailing comma, so Remove(p - 1) drops it
                    ' before " FROM tblProject" is appended. The result selects nine columns with
                    ' no filter, which is why the checkbox column later sits at cell 9.
                    Dim selImportQuery As String = "SELECT tblProject.ProjectID, tblProject.OwnerFirstName, tblProject.OwnerLastName, tblProject.OwnerAddressNumber, tblProject.OwnerAddressStreet, tblProject.OwnerCity, tblProject.OwnerState, tblProject.OwnerCounty, tblProject.InspectorName,"
                    Dim selImportQueryWhere As String = ""
                    selImportQuery += selImportQueryWhere

                    Dim p As Integer = selImportQuery.Length

                    Dim remString As String = selImportQuery.Substring(p - 1)

                    selImportQuery = selImportQuery.Remove(p - 1)
                    selImportQuery += " "

                    selImportQuery += " FROM tblProject"

                    Dim importCMD As New OleDb.OleDbCommand(selImportQuery, pathConnection)
                    Dim importDR As OleDb.OleDbDataReader = importCMD.ExecuteReader(System.Data.CommandBehavior.SequentialAccess)

                    Dim importDA = New OleDb.OleDbDataAdapter(importCMD)


                    ' DataTable.Load appends rows to ImportDT, which this form fills once per
                    ' load.
                    ImportDT.Load(importDR)
                    importDR.Close()
                    e.Result = "Imported"
                Else
                    ' An empty source is still reported as "Imported". The completion handler then
                    ' finds no rows and hides the grid.
                    e.Result = "Imported"
                End If
            Else
                ' Reached only when File.Exists is False for SourcePath at this point.
                e.Result = "InvalidDB"
            End If

            pathConnection.Close()
        Catch ex As Exception
            Dim toShowName As New Collections.Specialized.NameValueCollection

            toShowName.Add("Form Name", Me.Name)
            toShowName.Add("Date / Time", Now)
            toShowName.Add("Stack Trace", ex.StackTrace)
            toShowName.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, toShowName)

            ' Any exception, from getCustomFields or from the queries, is logged and reported to
            ' the completion handler as "General Error".
            e.Result = "General Error"

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the checkbox column on every grid row and flips the button caption. The caption is
    ''' changed inside the loop, so with zero rows it stays as it was.
    ''' </summary>
    Private Sub btAllSDE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAllSDE.Click
        If btAllSDE.Text = "Select All" Then
            Dim myEnumer As Infragistics.Win.UltraWinGrid.RowEnumerator = uwgImport.DisplayLayout.Rows.GetEnumerator
            Dim nextRow As Infragistics.Win.UltraWinGrid.UltraGridRow
            While myEnumer.MoveNext
                nextRow = myEnumer.Current
                nextRow.Cells("Import This Record").Value = True
                btAllSDE.Text = "Deselect All"
            End While

        Else
            Dim myEnumer As Infragistics.Win.UltraWinGrid.RowEnumerator = uwgImport.DisplayLayout.Rows.GetEnumerator
            Dim nextRow As Infragistics.Win.UltraWinGrid.UltraGridRow
            While myEnumer.MoveNext


                nextRow = myEnumer.Current
                nextRow.Cells("Import This Record").Value = False
                btAllSDE.Text = "Select All"
            End While
        End If

    End Sub

    ''' <summary>
    ''' Returns the FirmZoneID of the zone whose FirmZone text matches theZone exactly, case
    ''' included. Otherwise a value starting with "A" followed by a digit, in either case, gives 7,
    ''' so "a12" and "A5" both give 7, and any other value gives 1.
    ''' </summary>
    Private Function GetFirmZone(ByVal theZone As String) As Integer
        Dim theID As Integer = 1

        Try
            Dim allZones As New BELMETEC.CALMEVIO.BELMETEC.FirmZoneCollection
            allZones = BELMETEC.CALMEVIO.BELMETEC.FirmZone.getAllFirmZones

            For Each aZone As BELMETEC.CALMEVIO.BELMETEC.FirmZone In allZones
                If aZone.FirmZone = theZone Then
                    Return aZone.FirmZoneID
                End If
            Next
            ' And does not short-circuit, so index 1 is read even when the first character is not
            ' "A". A one-character value such as "X" that matched no zone therefore throws. The
            ' catch logs it and the method returns 1, the same as for an empty string.
            If (theZone.ToUpper)(0) = "A" And IsNumeric((theZone.ToUpper)(1)) = True Then
                Return 7
            End If

        Catch ex As Exception
            Dim toShowName As New Collections.Specialized.NameValueCollection

            toShowName.Add("Form Name", Me.Name)
            toShowName.Add("Date / Time", Now)
            toShowName.Add("Stack Trace", ex.StackTrace)
            toShowName.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, toShowName)

            theID = 1
        End Try

        Return theID
    End Function

    ''' <summary>
    ''' Maps the floodway text case-insensitively: "yes" gives 1, "No" gives 2, and anything else,
    ''' including "" or "Y", gives 3. Callers pass only non-null values.
    ''' </summary>
    Private Function GetFloodWay(ByVal theFloodway As String) As Integer


        If theFloodway.ToUpper = "YES" Then
            Return 1
        ElseIf theFloodway.ToUpper = "NO" Then
            Return 2
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Builds theCustomFields and whichTable from the three source tables. Each table is read with
    ''' SELECT * on its own connection, and only its column names are compared with the matching
    ''' known list. Adding the four columns again on a second call would throw a duplicate-column
    ''' error, so the method runs once per form load.
    ''' </summary>
    Private Sub getCustomFields()


        Dim isImport As New DataColumn
        isImport.DataType = Type.GetType("System.Boolean")
        isImport.ColumnName = "ImportYesNo"
        theCustomFields.Columns.Add(isImport)

        Dim cfname As New DataColumn
        cfname.DataType = Type.GetType("System.String")
        cfname.ColumnName = "cfName"
        theCustomFields.Columns.Add(cfname)


        Dim ctable As New DataColumn
        ctable.DataType = Type.GetType("System.String")
        ctable.ColumnName = "theTable"
        theCustomFields.Columns.Add(ctable)


        Dim theMap As New DataColumn
        theMap.DataType = Type.GetType("System.String")
        theMap.ColumnName = "theMap"
        theCustomFields.Columns.Add(theMap)


        Dim strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & SourcePath & "'"
        Dim ProjectCommand As New OleDb.OleDbCommand("SELECT * FROM tblProject", New OleDb.OleDbConnection(strConnection))
        Dim RefinementCommand As New OleDb.OleDbCommand("SELECT * FROM tblRefinementData", New OleDb.OleDbConnection(strConnection))
        Dim PercentCommand As New OleDb.OleDbCommand("SELECT * FROM tblPercentageBreakdown", New OleDb.OleDbConnection(strConnection))
        ProjectCommand.Connection.Open()
        Dim ProjectDR As OleDb.OleDbDataReader = ProjectCommand.ExecuteReader(System.Data.CommandBehavior.SequentialAccess)
        Dim tempdt As New DataTable()
        tempdt.Load(ProjectDR)
        ProjectDR.Close()
        ProjectCommand.Connection.Close()
        ' For example, a tblProject column missing from ProjectString gets a row with cfName set
        ' to its name and theTable set to "Project", and whichTable maps that name to
        ' "tblProject".
        For Each column As DataColumn In tempdt.Columns
            If ProjectColumns.Contains(column.ColumnName) = False Then
                Dim aRow As DataRow = theCustomFields.NewRow
                aRow(0) = False
                aRow(1) = column.ColumnName
                ' The tag stored here is "Project", "Refinement" or "Breakdown". The real table
                ' name, which GetTheValue needs for its query, is kept separately in whichTable.
                aRow(2) = "Project"
                aRow(3) = ""
                theCustomFields.Rows.Add(aRow)


                whichTable.Add(column.ColumnName, "tblProject")
            End If
        Next

        RefinementCommand.Connection.Open()
        Dim RefinementDR As OleDb.OleDbDataReader = RefinementCommand.ExecuteReader(System.Data.CommandBehavior.SequentialAccess)
        Dim re As New DataTable()
        re.Load(RefinementDR)
        RefinementDR.Close()
        RefinementCommand.Connection.Close()
        For Each column As DataColumn In re.Columns
            If RefinementColumns.Contains(column.ColumnName) = False Then
                Dim aRow As DataRow = theCustomFields.NewRow
                aRow(0) = False
                aRow(1) = column.ColumnName
                aRow(2) = "Refinement"
                aRow(3) = ""
                theCustomFields.Rows.Add(aRow)


                whichTable.Add(column.ColumnName, "tblRefinementData")
            End If
        Next

        PercentCommand.Connection.Open()

        Dim PercentDR As OleDb.OleDbDataReader = PercentCommand.ExecuteReader(System.Data.CommandBehavior.SequentialAccess)

        Dim pe As New DataTable()
        pe.Load(PercentDR)
        RefinementDR.Close()
        PercentCommand.Connection.Close()

        ' Columns of tblPercentageBreakdown that are not in BreakdownColumns are added the same
        ' way, tagged "Breakdown" and mapped to "tblPercentageBreakdown".
        For Each column As DataColumn In pe.Columns
            If BreakdownColumns.Contains(column.ColumnName) = False Then
                Dim aRow As DataRow = theCustomFields.NewRow
                aRow(0) = False
                aRow(1) = column.ColumnName
                aRow(2) = "Breakdown"
                aRow(3) = ""
                theCustomFields.Rows.Add(aRow)


                whichTable.Add(column.ColumnName, "tblPercentageBreakdown")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the mapping UI. DataGridView1 lists every existing custom field plus a trailing
    ''' "Create new Custom Field" row. FlowLayoutPanel1 holds one draggable label per non-standard
    ''' source column plus a "Remove" label, and dropping a label on a grid row writes that row's
    ''' mapping cell.
    ''' </summary>
    Private Sub BuildCustomFieldInterface()
        TextBox1.Visible = True

        Dim allCustomFields As New BELMETEC.CALMEVIO.BELMETEC.CustomFieldCollection
        allCustomFields = BELMETEC.CALMEVIO.BELMETEC.CustomField.getAllCustomFields

        Dim cfID As New DataColumn
        cfID.DataType = Type.GetType("System.String")
        ' This column has no name, so DataTable names it automatically. It holds the custom
        ' field's ID and is hidden below. Column order is 0 ID, 1 existing name, 2 mapped source
        ' column, and importData relies on it.
        theData.Columns.Add(cfID)


        Dim CustomField As New DataColumn
        CustomField.DataType = Type.GetType("System.String")
        CustomField.ColumnName = "Name of existing Custom Field"
        theData.Columns.Add(CustomField)


        Dim theMap As New DataColumn
        theMap.DataType = Type.GetType("System.String")
        theMap.ColumnName = "Mapped Name"
        theData.Columns.Add(theMap)

        For Each theCustomField As BELMETEC.CALMEVIO.BELMETEC.CustomField In allCustomFields
            Dim aRow As DataRow = theData.NewRow

            ' The mapped-name cell is left DBNull for existing fields. DBNull's ToString is empty,
            ' so importData skips rows that were never mapped.
            aRow(0) = theCustomField.CustomFieldID
            aRow(1) = theCustomField.CustomField
            theData.Rows.Add(aRow)
        Next

        Dim addRow As DataRow = theData.NewRow

        ' The trailing row is the target for turning a source column into a brand-new custom
        ' field. Its ID stays blank because none exists yet.
        addRow(0) = ""
        addRow(1) = "Create new Custom Field"
        addRow(2) = ""
        theData.Rows.Add(addRow)

        DataGridView1.DataSource = theData


        DataGridView1.Columns(0).Visible = False
        DataGridView1.AllowUserToResizeColumns = True
        ' Rows cannot be added by the user. New "Create new Custom Field" rows appear only through
        ' DataGridView1_DragDrop.
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.Columns(1).Width = 160
        DataGridView1.Columns(2).Width = 160

        Panel1.AllowDrop = True
        For Each customfieldRec As DataRow In theCustomFields.Rows
            Dim newLabel As New Label
            newLabel.BackColor = Color.White
            newLabel.Text = customfieldRec.Item(1)
            newLabel.TextAlign = ContentAlignment.MiddleCenter
            newLabel.BorderStyle = BorderStyle.FixedSingle
            newLabel.AllowDrop = True
            newLabel.DoDragDrop(newLabel, DragDropEffects.Move)
            ' Pressing the mouse on a label starts the drag that carries the label's text.
            AddHandler newLabel.MouseDown, AddressOf newLabelsOnMouseClick
            FlowLayoutPanel1.Controls.Add(newLabel)

        Next
        ' Dropping this label clears a row's mapping, because the drop handler compares the
        ' dragged text with "Remove".
        Dim newLabel2 As New Label
        newLabel2.BackColor = Color.White
        newLabel2.Text = "Remove"
        newLabel2.BorderStyle = BorderStyle.FixedSingle
        newLabel2.TextAlign = ContentAlignment.MiddleCenter
        newLabel2.AllowDrop = True
        newLabel2.DoDragDrop(newLabel2, DragDropEffects.Move)

        AddHandler newLabel2.MouseDown, AddressOf newLabelsOnMouseClick
        FlowLayoutPanel1.Controls.Add(newLabel2)

    End Sub
    ''' <summary>
    ''' Handles every label. sender is late-bound, and its Text is sent as text data that
    ''' DataGridView1_DragDrop reads back with DataFormats.Text.
    ''' </summary>
    Private Sub newLabelsOnMouseClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        sender.DoDragDrop(sender.text, DragDropEffects.Copy)

    End Sub


    ''' <summary>
    ''' Every cell edit is cancelled, so mappings change only through drag and drop.
    ''' </summary>
    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Drop coordinates arrive in screen space and are converted to client space before the hit
    ''' test. A drop on the header or on empty area gives RowIndex -1 and is ignored. A source
    ''' column named "Remove" would clear the mapping instead of setting it.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop

        Dim coordinates As Point = DataGridView1.PointToClient(New Point(e.X, e.Y))

        Dim hit As DataGridView.HitTestInfo = DataGridView1.HitTest(coordinates.X, coordinates.Y)
        If hit.RowIndex <> -1 Then
            If e.Data.GetData(DataFormats.Text) = "Remove" Then
                DataGridView1.Rows(hit.RowIndex).Cells(2).Value = ""
            Else
                DataGridView1.Rows(hit.RowIndex).Cells(2).Value = e.Data.GetData(DataFormats.Text)
                ' After a source column is dropped on a "Create new Custom Field" row, another
                ' such row is appended so a spare one always exists. Dropping on that row again
                ' replaces its mapping and still adds another spare row.
                If DataGridView1.Rows(hit.RowIndex).Cells(1).Value = "Create new Custom Field" Then
                    Dim addRow As DataRow = theData.NewRow

                    addRow(0) = ""
                    addRow(1) = "Create new Custom Field"
                    addRow(2) = ""
                    theData.Rows.Add(addRow)
                End If

            End If

        End If

    End Sub

    Private Sub DataGridView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        ' Allowing every effect lets any drag be dropped. The handler then uses only the text
        ' data.
        e.Effect = DragDropEffects.All
    End Sub

    ''' <summary>
    ''' Reads one column of one project from the table recorded in whichTable. Brackets are doubled
    ''' so names stay quoted, turning Roof]X into [Roof]]X]. It returns "" when no row exists or the
    ''' value is NULL. A name missing from whichTable leaves theTable Nothing, and Replace then
    ''' throws into importData's per-record catch.
    ''' </summary>
    Private Function GetTheValue(ByVal ProjectID As Integer, ByVal ColumnName As String) As String
        Dim theValue As String = ""

        Dim theTable As String = whichTable.Item(ColumnName)
        Dim strConnectionProject As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & SourcePath & "'"

        Dim cmdProject As New OleDb.OleDbCommand("Select [" & ColumnName.Replace("]", "]]") & "] from [" & theTable.Replace("]", "]]") & "] WHERE ProjectID = " & ProjectID, New OleDb.OleDbConnection(strConnectionProject))
        cmdProject.Connection.Open()
        Dim DBDataReaderProject As OleDb.OleDbDataReader = cmdProject.ExecuteReader(System.Data.CommandBehavior.SingleRow)
        While DBDataReaderProject.Read()

            If IsDBNull(DBDataReaderProject(ColumnName)) = False Then
                theValue = DBDataReaderProject(ColumnName)

            End If

        End While
        DBDataReaderProject.Close()
        cmdProject.Connection.Close()

        Return theValue
    End Function

    ''' <summary>
    ''' Imports each checked summary row. For each one it builds a TheProperty with defaults, fills
    ''' it from the project's tblProject and tblRefinementData rows, normalises streets and the
    ''' construction year, links child records by new GUIDs, saves it, then attaches mapped custom
    ''' fields. Each record has its own Try: a failure is logged and the next record proceeds, and
    ''' save calls already made for that record stay made.
    ''' </summary>
    Private Sub importData()
        For Each theRec As Infragistics.Win.UltraWinGrid.UltraGridRow In uwgImport.Rows
            Try
                ' Cell 9 is the unbound checkbox column. A checked Boolean converts to the string
                ' "True".
                If theRec.Cells.GetItem(9).Value.ToString = "True" Then
                    ' Cell 0 is ProjectID, the first column of the summary query, and is used as
                    ' the key for every source query for this record.
                    Dim ProjectID As Integer = theRec.Cells.GetItem(0).Value

                    Dim aProperty As New BELMETEC.CALMEVIO.BELMETEC.TheProperty

                    ' Every text field starts as "" so the later Trim, Length and comparison calls
                    ' never meet Nothing. 3252, 60 and 203 are the fallback county, state and
                    ' suffix IDs that later steps test to decide whether a value was resolved.
                    aProperty.NFIPInfo.BaseFloodElevation = ""
                    aProperty.NFIPInfo.CommunityName = ""
                    aProperty.NFIPInfo.CommunityNameID = ""
                    aProperty.NFIPInfo.FirmPanelDate = ""
                    aProperty.NFIPInfo.FirmPanelNumber = ""
                    aProperty.NFIPInfo.Suffix = ""
                    aProperty.ThePropertyAddress.AddressLine1 = ""
                    aProperty.ThePropertyAddress.AddressLine2 = ""
                    aProperty.ThePropertyAddress.AddressPhone = ""
                    aProperty.ThePropertyAddress.CellPhone = ""
                    aProperty.ThePropertyAddress.City = ""
                    aProperty.ThePropertyAddress.CountyID = 3252
                    aProperty.ThePropertyAddress.FirstName = ""
                    aProperty.ThePropertyAddress.LastName = ""
                    aProperty.ThePropertyAddress.StateID = 60
                    aProperty.ThePropertyAddress.StreetSuffixID = 203
                    aProperty.ThePropertyAddress.Zip = ""
                    aProperty.OwnerAddress.AddressLine1 = ""
                    aProperty.OwnerAddress.AddressLine2 = ""
                    aProperty.OwnerAddress.AddressPhone = ""
                    aProperty.OwnerAddress.CareOf = ""
                    aProperty.OwnerAddress.City = ""
                    aProperty.OwnerAddress.CountyID = 3252
                    aProperty.OwnerAddress.FirstName = ""
                    aProperty.OwnerAddress.LastName = ""
                    aProperty.OwnerAddress.SameChecked = False
                    aProperty.OwnerAddress.StateID = 60
                    aProperty.OwnerAddress.StreetSuffixID = 203
                    aProperty.OwnerAddress.Zip = ""

                    aProperty.Datum = ""
                    aProperty.FloorElevation = ""
                    aProperty.Latitude = ""
                    aProperty.Longitude = ""
                    aProperty.LotNumber = ""
                    aProperty.ParcelNumber = ""
                    aProperty.ResidenceInformation = ""
                    aProperty.Subdivision = ""
                    aProperty.StructureType = "Residential"
                    ' A fresh GUID is used for every import, so importing the same project twice
                    ' creates two separate properties.
                    aProperty.ThePropertyID = Guid.NewGuid.ToString
                    aProperty.IsOverwritable = True
                    Dim strConnectionProject As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & SourcePath & "'"

                    Dim cmdProject As New OleDb.OleDbCommand("Select * from tblProject WHERE ProjectID = " & ProjectID, New OleDb.OleDbConnection(strConnectionProject))
                    cmdProject.Connection.Open()
                    Dim DBDataReaderProject As OleDb.OleDbDataReader = cmdProject.ExecuteReader(System.Data.CommandBehavior.SingleRow)
                    ' SingleRow returns at most one row. When the project row is missing, the body
                    ' is skipped and the defaults above are saved.
                    While DBDataReaderProject.Read()
                        With aProperty
                            If IsDBNull(DBDataReaderProject("ParcelNumber")) = False Then
                                .ParcelNumber = DBDataReaderProject("ParcelNumber")
                            End If
                            If IsDBNull(DBDataReaderProject("LotNumber")) = False Then
                                .LotNumber = DBDataReaderProject("LotNumber")
                            End If
                            If IsDBNull(DBDataReaderProject("Subdivision")) = False Then
                                .Subdivision = DBDataReaderProject("Subdivision")
                            End If
                            If IsDBNull(DBDataReaderProject("DateOfConstruction")) = False Then
                                .YearOfConstruction = DBDataReaderProject("DateOfConstruction")
                            End If
                            ' A NULL construction date leaves "" here, and the CDate step further
                            ' down then fails and is logged without ending the record.
                            If .YearOfConstruction Is Nothing Then
                                .YearOfConstruction = ""
                            End If
                            If IsDBNull(DBDataReaderProject("Longitude")) = False Then
                                If DBDataReaderProject("Longitude").Contains("W") Or DBDataReaderProject("Longitude").contains("w") Then
                                    DBDataReaderProject("Longitude").Replace("-", "")
                                End If
                                ' All W and w letters and minus signs are stripped, then a single
                                ' "-" is prefixed. "84.5 W", "-84.5" and "84.5" all become "-84.5"
                                ' apart from any leftover spaces, so every non-null longitude is
                                ' saved as negative.
                                .Longitude = "-" + DBDataReaderProject("Longitude").ToString.Replace("W", "").Replace("w", "").Replace("-", "")
                            End If
                            If IsDBNull(DBDataReaderProject("Latitude")) = False Then
                                ' Only N and n are removed, so "39.1N" becomes "39.1". The sign
                                ' and any other letters are kept as found.
                                .Latitude = DBDataReaderProject("Latitude").Replace("N", "").replace("n", "")
                            End If
                            If IsDBNull(DBDataReaderProject("Datum")) = False Then
                                .Datum = DBDataReaderProject("Datum")
                            End If
                            .StructureType = "Residential"
                            If IsDBNull(DBDataReaderProject("FloorElevation")) = False Then
                                .FloorElevation = DBDataReaderProject("FloorElevation")
                            End If

                            If IsDBNull(DBDataReaderProject("ResidenceInformation")) = False Then
                                .ResidenceInformation = DBDataReaderProject("ResidenceInformation")
                            End If

                            If IsDBNull(DBDataReaderProject("InspectionDate")) = False Then
                                .DateOfModification = DBDataReaderProject("InspectionDate")
                            End If

                            ' An unset DateOfModification equals CDate(Nothing), the minimum Date,
                            ' so a project without an inspection date is stamped with the current
                            ' time.
                            If .DateOfModification = CDate(Nothing) Then
                                .DateOfModification = Now
                            End If

                            ' Only these three exact texts set ResidenceTypeID. Any other Type
                            ' text leaves the property's default untouched.
                            If IsDBNull(DBDataReaderProject("Type")) = False Then
                                Dim theValue As String = DBDataReaderProject("Type")
                                If theValue = "Single Family Residence" Then
                                    .ResidenceTypeID = 1
                                ElseIf theValue = "Town & Row Houses" Then
                                    .ResidenceTypeID = 2
                                ElseIf theValue = "Manufactured Home" Then
                                    .ResidenceTypeID = 3
                                End If
                            End If
                            With .NFIPInfo
                                If IsDBNull(DBDataReaderProject("PanelNumber")) = False Then
                                    .FirmPanelNumber = DBDataReaderProject("PanelNumber")
                                End If
                                If IsDBNull(DBDataReaderProject("FirmDate")) = False Then
                                    .FirmPanelDate = DBDataReaderProject("FirmDate")
                                End If
                                If IsDBNull(DBDataReaderProject("BaseFloodElevation")) = False Then
                                    .BaseFloodElevation = DBDataReaderProject("BaseFloodElevation")
                                End If
                                If IsDBNull(DBDataReaderProject("Suffix")) = False Then
                                    .Suffix = DBDataReaderProject("Suffix")
                                End If

                                If IsDBNull(DBDataReaderProject("CommunityNumber")) = False Then
                                    .CommunityNameID = DBDataReaderProject("CommunityNumber")
                                End If
                                If IsDBNull(DBDataReaderProject("CommunityName")) = False Then
                                    .CommunityName = DBDataReaderProject("CommunityName")
                                End If

                                ' FIRM zone and floodway text are turned into IDs through
                                ' GetFirmZone and GetFloodWay. A NULL in either column leaves the
                                ' NFIP default.
                                If IsDBNull(DBDataReaderProject("FirmZone")) = False Then
                                    .FirmZoneID = GetFirmZone(DBDataReaderProject("FirmZone"))
                                End If

                                If IsDBNull(DBDataReaderProject("RegulatoryFloodway")) = False Then
                                    .FloodWayID = GetFloodWay(DBDataReaderProject("RegulatoryFloodway"))
                                End If

                            End With
                            With .ThePropertyAddress
                                If IsDBNull(DBDataReaderProject("OwnerFirstName")) = False Then
                                    .FirstName = DBDataReaderProject("OwnerFirstName")
                                End If
                                If IsDBNull(DBDataReaderProject("OwnerLastName")) = False Then
                                    .LastName = DBDataReaderProject("OwnerLastName")
                                End If
                                If IsDBNull(DBDataReaderProject("OwnerAddressNumber")) = False Then
                                    .AddressLine1 = DBDataReaderProject("OwnerAddressNumber")
                                End If
                                If IsDBNull(DBDataReaderProject("OwnerAddressStreet")) = False Then
                                    .AddressLine2 = DBDataReaderProject("OwnerAddressStreet")
                                End If
                                .StreetSuffixID = 203
                                Dim theState As New BELMETEC.CALMEVIO.BELMETEC.State
                                Dim theStateStr As String = ""
                                Dim theStateInt As Integer = 60
                                If IsDBNull(DBDataReaderProject("OwnerState")) = False Then
                                    theStateStr = DBDataReaderProject("OwnerState")
                                End If
                                ' After dots are removed, a two-character value is looked up as an
                                ' abbreviation, though the original text with dots is what gets
                                ' passed, so "N.C." is sent as "N.C.". Longer values and "" are
                                ' looked up as full names.
                                If theStateStr.Replace(".", "").Length = 2 Then
                                    theStateInt = BELMETEC.CALMEVIO.BELMETEC.State.getState_Abb(theStateStr)
                                Else
                                    theStateInt = BELMETEC.CALMEVIO.BELMETEC.State.getState_Name(theStateStr)
                                End If
                                .StateID = theState.StateID
                                ' theState is reloaded from the resolved ID so that its State text
                                ' can drive the county lookup below.
                                theState = BELMETEC.CALMEVIO.BELMETEC.State.getState(theStateInt)

                                ' A lookup returning 0 equals Nothing for an Integer, so an
                                ' unknown state falls back to 60.
                                If theStateInt = Nothing Then
                                    .StateID = 60
                                Else
                                    .StateID = theStateInt
                                End If
                                ' A county lookup that throws falls back to 3252. One that returns
                                ' no ID is caught by the default-value check after City and Phone.
                                Try
                                    If IsDBNull(DBDataReaderProject("OwnerCounty")) = False Then
                                        .CountyID = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByCountyNameAndState(DBDataReaderProject("OwnerCounty"), theState.State).CountyID
                                    End If
                                Catch ex As Exception
                                    .CountyID = 3252

                                End Try

                                If IsDBNull(DBDataReaderProject("OwnerZip")) = False Then
                                    .Zip = DBDataReaderProject("OwnerZip")
                                End If

                                If IsDBNull(DBDataReaderProject("OwnerCity")) = False Then
                                    .City = DBDataReaderProject("OwnerCity")
                                End If
                                If IsDBNull(DBDataReaderProject("OwnerPhone")) = False Then
                                    .AddressPhone = DBDataReaderProject("OwnerPhone")
                                End If

                                If .CountyID = Nothing Then
                                    .CountyID = 3252
                                End If

                            End With
                            With .OwnerAddress

                                If IsDBNull(DBDataReaderProject("MailingAddressFirstName")) = False Then
                                    .FirstName = DBDataReaderProject("MailingAddressFirstName")
                                End If
                                If IsDBNull(DBDataReaderProject("MailingAddressLastName")) = False Then
                                    .LastName = DBDataReaderProject("MailingAddressLastName")
                                End If

                                ' Blank mailing names fall back to the names on
                                ' ThePropertyAddress. That is why the property address block has
                                ' to run first.
                                If .LastName.Trim.Length = 0 Then
                                    .LastName = aProperty.ThePropertyAddress.LastName
                                End If

                                If .FirstName.Trim.Length = 0 Then
                                    .FirstName = aProperty.ThePropertyAddress.FirstName
                                End If

                                If IsDBNull(DBDataReaderProject("MailingAddressNumber")) = False Then
                                    .AddressLine1 = DBDataReaderProject("MailingAddressNumber")
                                End If
                                If IsDBNull(DBDataReaderProject("MailingAddressStreet")) = False Then
                                    .AddressLine2 = DBDataReaderProject("MailingAddressStreet")
                                End If
                                .StreetSuffixID = 203
                                Dim theState As New BELMETEC.CALMEVIO.BELMETEC.State
                                Dim theStateStr As String = ""
                                Dim theStateInt As Integer = 60
                                If IsDBNull(DBDataReaderProject("MailingState")) = False Then
                                    theStateStr = DBDataReaderProject("MailingState")
                                End If
                                ' The mailing state and county are resolved exactly as for the
                                ' property address, from the Mailing columns, with the same 60 and
                                ' 3252 fallbacks.
                                If theStateStr.Replace(".", "").Length = 2 Then
                                    theStateInt = BELMETEC.CALMEVIO.BELMETEC.State.getState_Abb(theStateStr)
                                Else
                                    theStateInt = BELMETEC.CALMEVIO.BELMETEC.State.getState_Name(theStateStr)
                                End If
                                .StateID = theState.StateID
                                theState = BELMETEC.CALMEVIO.BELMETEC.State.getState(theStateInt)

                                If theStateInt = Nothing Then
                                    .StateID = 60
                                Else
                                    .StateID = theStateInt
                                End If
                                Try
                                    If IsDBNull(DBDataReaderProject("MailingCounty")) = False Then
                                        .CountyID = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByCountyNameAndState(DBDataReaderProject("MailingCounty"), theState.State).CountyID
                                    End If
                                Catch ex As Exception
                                    .CountyID = 3252

                                End Try

                                If IsDBNull(DBDataReaderProject("MailingZip")) = False Then
                                    .Zip = DBDataReaderProject("MailingZip")
                                End If

                                If IsDBNull(DBDataReaderProject("MailingCity")) = False Then
                                    .City = DBDataReaderProject("MailingCity")
                                End If
                                If IsDBNull(DBDataReaderProject("MailingPhone")) = False Then
                                    .AddressPhone = DBDataReaderProject("MailingPhone")
                                End If

                                If IsDBNull(DBDataReaderProject("CareOf")) = False Then
                                    .CareOf = DBDataReaderProject("CareOf")
                                End If

                                If .CountyID = Nothing Then
                                    .CountyID = 3252
                                End If

                            End With
                        End With
                    End While

                    ' When the property address still has a blank city or a fallback state or
                    ' county, and has a ZIP, that ZIP is looked up. Only the fields still at their
                    ' fallback are replaced, so a known city survives while a failed county lookup
                    ' gets the ZIP's county. OwnerAddress receives no such backfill.
                    If aProperty.ThePropertyAddress.City = "" Or aProperty.ThePropertyAddress.CountyID >= 3252 Or aProperty.ThePropertyAddress.StateID = 60 Then
                        If aProperty.ThePropertyAddress.Zip <> "" Then
                            Dim zipData As New BELMETEC.CALMEVIO.BELMETEC.ZipCodeInfo
                            zipData = BELMETEC.CALMEVIO.BELMETEC.ZipCodeInfo.getZipCodeInfo(aProperty.ThePropertyAddress.Zip)

                            ' A ZipCodeID above 0 means the ZIP was found. Otherwise every field
                            ' keeps the value it already has.
                            If zipData.ZipCodeID > 0 Then
                                If aProperty.ThePropertyAddress.City = "" Then
                                    aProperty.ThePropertyAddress.City = zipData.PostalName
                                End If
                                If aProperty.ThePropertyAddress.StateID = 60 Then
                                    aProperty.ThePropertyAddress.StateID = BELMETEC.CALMEVIO.BELMETEC.State.getState_Name(zipData.State)
                                End If
                                If aProperty.ThePropertyAddress.CountyID = 3252 Then
                                    aProperty.ThePropertyAddress.CountyID = BELMETEC.CALMEVIO.BELMETEC.County.getCountyByCountyNameAndState(zipData.County, zipData.State).CountyID
                                End If

                            End If
                        End If

                    End If

                    ' The project reader and its connection are closed before a second connection
                    ' is opened for the refinement row.
                    DBDataReaderProject.Close()
                    cmdProject.Connection.Close()

                    Dim strConnectionRefinement As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & SourcePath & "'"

                    ' At most one refinement row is read. It supplies one SquareShape labelled
                    ' "Imported Data" and the property's story adjustment.
                    Dim cmdRefinement As New OleDb.OleDbCommand("Select * from tblRefinementData WHERE ProjectID = " & ProjectID, New OleDb.OleDbConnection(strConnectionRefinement))
                    cmdRefinement.Connection.Open()

                    Dim DBDataReaderRefinement As OleDb.OleDbDataReader = cmdRefinement.ExecuteReader(System.Data.CommandBehavior.SingleRow)

                    While DBDataReaderRefinement.Read()
                        With aProperty
                            With .TheSquareFoot
                                .SquareFootID = Guid.NewGuid.ToString
                                If IsDBNull(DBDataReaderRefinement("SquareFootage")) = False Then
                                    .TotalSquareFoot = DBDataReaderRefinement("SquareFootage")
                                End If
                                Dim theLenght As Double = 0
                                Dim theWidth As Double = 0
                                Dim theStories As Double = 0
                                If IsDBNull(DBDataReaderRefinement("Length")) = False Then
                                    theLenght = DBDataReaderRefinement("Length")
                                End If

                                If IsDBNull(DBDataReaderRefinement("Width")) = False Then
                                    theWidth = DBDataReaderRefinement("Width")
                                End If
                                If IsDBNull(DBDataReaderRefinement("Stories")) = False Then
                                    theStories = DBDataReaderRefinement("Stories")
                                End If

                                Dim aShape As New BELMETEC.CALMEVIO.BELMETEC.SquareShape
                                aShape.SquareShapeID = Guid.NewGuid.ToString
                                aShape.Length = theLenght
                                aShape.Stories = theStories
                                aShape.Width = theWidth
                                aShape.Description = "Imported Data"
                                aShape.SquareFootID = .SquareFootID
                                .SquareShapes.add(aShape)


                                ' Stories 0 gives StoryID 1, 1 gives 2, and any other count, for
                                ' example 1.5 or 2, gives 3.
                                If theStories = 0 Then
                                    aProperty.TheAdjustments.StoryID = 1
                                ElseIf theStories = 1 Then
                                    aProperty.TheAdjustments.StoryID = 2
                                Else
                                    aProperty.TheAdjustments.StoryID = 3
                                End If

                                ' A missing or zero SquareFootage is derived from the shape.
                                ' Length 40, width 30 and 2 stories give 40 * 30 * 2 = 2400.
                                If .TotalSquareFoot = 0 Then
                                    .TotalSquareFoot = theLenght * theWidth * theStories
                                End If
                                .PropertyID = aProperty.ThePropertyID

                            End With
                        End With

                    End While
                    DBDataReaderRefinement.Close()
                    cmdRefinement.Connection.Close()

                    '-------test trying to fix parsing problem placing directions in street names---------
                    Try
                        Dim parseHash As New Hashtable
                        parseHash = tryStreetSuffixParse(aProperty.ThePropertyAddress.AddressLine2)

                        aProperty.ThePropertyAddress.AddressLine2 = parseHash.Item("Name")
                        aProperty.ThePropertyAddress.StreetSuffixID = parseHash.Item("Suffix")


                        parseHash = tryStreetSuffixParse(aProperty.OwnerAddress.AddressLine2)

                        aProperty.OwnerAddress.AddressLine2 = parseHash.Item("Name")
                        aProperty.OwnerAddress.StreetSuffixID = parseHash.Item("Suffix")
                    Catch ex As Exception
                        Dim toShowName As New Collections.Specialized.NameValueCollection

                        toShowName.Add("Form Name", Me.Name)
                        toShowName.Add("Date / Time", Now)
                        toShowName.Add("Stack Trace", ex.StackTrace)
                        toShowName.Add("The Source", ex.Source)

                        ErrorWriter.Publish(ex, toShowName)
                    End Try

                    Try
                        ' The stored construction date is reduced to its year, so "6/15/1978"
                        ' becomes "1978". Text that CDate cannot read is logged and kept as it
                        ' was.
                        Dim dtConstructed As DateTime = CDate(aProperty.YearOfConstruction)
                        Dim strlConstructed As String = CStr(dtConstructed.Year)
                        aProperty.YearOfConstruction = strlConstructed
                    Catch ex As Exception
                        Dim toShowName As New Collections.Specialized.NameValueCollection

                        toShowName.Add("Form Name", Me.Name)
                        toShowName.Add("Date / Time", Now)
                        toShowName.Add("Stack Trace", ex.StackTrace)
                        toShowName.Add("The Source", ex.Source)

                        ErrorWriter.Publish(ex, toShowName)

                    End Try

                    ' The new IDs and PropertyID links are assigned before saving so that the NFIP
                    ' info, both addresses and the adjustments reference the property being
                    ' created.
                    aProperty.NFIPInfo.NFIPInfoID = Guid.NewGuid.ToString
                    aProperty.NFIPInfo.PropertyID = aProperty.ThePropertyID
                    aProperty.OwnerAddress.OwnerAddressID = Guid.NewGuid.ToString
                    aProperty.OwnerAddress.ThePropertyID = aProperty.ThePropertyID
                    aProperty.ThePropertyAddress.ThePropertyAddressID = Guid.NewGuid.ToString
                    aProperty.ThePropertyAddress.ThePropertyID = aProperty.ThePropertyID
                    aProperty.OriginalDataBaseID = theDataBaseID
                    aProperty.TheAdjustments.AdjustmentsID = Guid.NewGuid.ToString
                    aProperty.TheAdjustments.PropertyID = aProperty.ThePropertyID
                    ' The property is added, then updated, then its square footage is saved under
                    ' the same property ID. A throw at any step skips the remaining steps and the
                    ' custom fields.
                    BELMETEC.CALMEVIO.BELMETEC.ThePropertyDB.AddProperty(aProperty)

                    BELMETEC.CALMEVIO.BELMETEC.TheProperty.UpdateProperty(aProperty, Nothing)

                    BELMETEC.CALMEVIO.BELMETEC.SquareFoot.AddSquareFootForProperty(aProperty.TheSquareFoot, aProperty.ThePropertyID, "Property")

                    ' Mapped rows have a non-empty cell 2 holding the source column name. The
                    ' row's cell 1 decides whether the value goes to a new or to an existing
                    ' custom field.
                    For Each newRow As System.Windows.Forms.DataGridViewRow In DataGridView1.Rows


                        If newRow.Cells(2).Value.ToString.Trim().Length() > 0 Then
                            If newRow.Cells(1).Value.ToString = "Create new Custom Field" Then
                                Dim aCustomField As New BELMETEC.CALMEVIO.BELMETEC.CustomField
                                ' A create-new row looks up a custom field named after the source
                                ' column. The first record creates it, non-unique and non-default,
                                ' and later records find it by name, so it is created only once.
                                aCustomField = BELMETEC.CALMEVIO.BELMETEC.CustomField.GetCustomFieldByName(newRow.Cells(2).Value.ToString)

                                If aCustomField.CustomFieldID Is Nothing And newRow.Cells(2).Value.ToString.Trim.Length > 0 Then
                                    ' This ID is read from frmMDIParent at import time, whereas
                                    ' the property's OriginalDataBaseID uses the value captured
                                    ' when the form was constructed.
                                    aCustomField.OriginalDatabaseID = frmMDIParent.theDataBase.DataBaseID
                                    aCustomField.IsUnique = False
                                    aCustomField.IsDefault = False
                                    aCustomField.CustomFieldID = Guid.NewGuid.ToString
                                    aCustomField.CustomField = newRow.Cells(2).Value.ToString
                                    BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomField(aCustomField.CustomFieldID, aCustomField.CustomField, aCustomField.OriginalDatabaseID, False, False)
                                End If
                                ' A value attached to a newly named field is attached even when
                                ' GetTheValue returns "".
                                aCustomField.theValue = GetTheValue(ProjectID, newRow.Cells(2).Value.ToString)
                                BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(aCustomField, aProperty.ThePropertyID)


                            Else


                                Dim theCustomField As New BELMETEC.CALMEVIO.BELMETEC.CustomField
                                ' An existing field is looked up by its name in cell 1, and its
                                ' value comes from the mapped source column. It is attached when
                                ' the field is marked default or when the value is not blank.
                                theCustomField = BELMETEC.CALMEVIO.BELMETEC.CustomFieldDB.GetCustomFieldByName(newRow.Cells(1).Value.ToString)
                                theCustomField.theValue = GetTheValue(ProjectID, newRow.Cells(2).Value.ToString)

                                If theCustomField.IsDefault = True Then
                                    BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(theCustomField, aProperty.ThePropertyID)
                                Else
                                    If theCustomField.theValue.Trim.Length > 0 Then
                                        BELMETEC.CALMEVIO.BELMETEC.CustomField.AddCustomFieldForProperty(theCustomField, aProperty.ThePropertyID)
                                    End If
                                End If
                            End If
                        End If
                    Next

                End If

            Catch ex As Exception
                ' A record that fails is logged and skipped, and the loop continues with the next
                ' grid row.
                Dim toShowName As New Collections.Specialized.NameValueCollection

                toShowName.Add("Form Name", Me.Name)
                toShowName.Add("Date / Time", Now)
                toShowName.Add("Stack Trace", ex.StackTrace)
                toShowName.Add("The Source", ex.Source)

                ErrorWriter.Publish(ex, toShowName)

            End Try

        Next
    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker.DoWork
        ' Per-record failures are caught inside importData, so this worker normally finishes
        ' without an error and the completion message always reports success.
        importData()

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker.RunWorkerCompleted
        ' The message does not depend on how many records were imported or failed, since failures
        ' are only logged through ErrorWriter.
        popup.Close()
        theMessage = New frmMessage
        theMessage.BannerText = "Import RSDE Properties"
        theMessage.theMessage = "The data has been imported"
        theMessage.ShowDialog()
        theMessage.Dispose()

    End Sub

    Private Sub frmImportRSDE_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Try
            ' If the form is disposed before its popup was ever created, popup is Nothing, and the
            ' empty catch swallows the resulting exception so disposal can finish.
            If popup.Visible = True Then
                popup.Close()
            End If

        Catch ex As Exception
        End Try
        ' The status bar is refreshed again on disposal, matching the refresh done when the form
        ' loaded.
        frmMDIParent.loadStatusBar()
    End Sub


End Class
