Imports Microsoft.ApplicationBlocks.ExceptionManagement
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Shared
Imports Infragistics.Win.Misc
Imports Infragistics.Win.AppStyling
Imports BELMETEC

Partial Public Class frmImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the on-screen import and overwrite choices of every ucPropertyView back into ds. It
    ''' runs before the page changes, so choices made on the current page are kept.
    ''' </summary>
    Sub updateDatasetFromUserControls()
        For Each cc As Control In FlowLayoutPanel1.Controls
            'if this is an instance of ucPropertyView then we can use it 
            If cc.GetType.Name = "ucPropertyView" Then
                Dim pv As ucPropertyView = cc

                'loop through the properties found in the grid
                'they should already be loaded into a dataset
                'find the property, if we can and reset the values 
                Dim i As Integer = 0
                For Each dr As DataRow In ds.Tables(0).Rows
                    If pv.PropertyID = dr.Item("propertyID") Then
                        If pv.importProperty = True Then
                            dr.Item("Import Property") = True
                        Else
                            dr.Item("Import Property") = False
                        End If
                        If pv.overwriteProperty = True Then
                            dr.Item("OverwriteProp") = True
                        Else
                            dr.Item("OverwriteProp") = False
                        End If
                    End If

                    'now repeat for the assessments
                    For Each dr2 As DataRow In ds.Tables(1).Rows
                        ' An assessment is touched only when it belongs both to the current data
                        ' row and to this view.
                        If dr.Item("propertyID") = dr2.Item("APropertyID") Then
                            If pv.PropertyID = dr2.Item("APropertyID") Then
                                Dim c As Integer = 0
                                For Each ugr As UltraGridRow In pv.UltraGrid1.DisplayLayout.Bands(0).GetRowEnumerator(GridRowType.DataRow)
                                    If dr2.Item("AssessmentID") = ugr.Cells.Item("AssessmentID").Value Then
                                        ' Only one flag per assessment is copied back. Rows with
                                        ' ShowAssessmentOverwrite False take the import box, the
                                        ' others take the overwrite box, and the other column
                                        ' keeps its earlier value.
                                        If ugr.Cells.Item("ShowAssessmentOverwrite").Value = False Then
                                            If ugr.Cells.Item("Import Assessment").Value = True Then
                                                dr2.Item("Import Assessment") = True
                                            Else
                                                dr2.Item("Import Assessment") = False
                                            End If
                                        Else
                                            If ugr.Cells.Item("Overwrite Assessment").Value = True Then
                                                dr2.Item("Overwrite Assessment") = True
                                            Else
                                                dr2.Item("Overwrite Assessment") = False
                                            End If
                                        End If

                                    End If
                                    c += 1
                                Next
                            End If
                        End If
                    Next
                    i += 1
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Resets only the property-level boxes. The assessment grid cells are not touched.
    ''' </summary>
    Sub clearAllCheckMarks()
        For Each cc As Control In FlowLayoutPanel1.Controls
            If cc.GetType.Name = "ucPropertyView" Then
                Dim pv As ucPropertyView = cc
                'if this is an instance of ucPropertyView then we can use it 
                pv.cbImportProperty.CheckState = CheckState.Unchecked
                pv.cbOverwriteProperty.CheckState = CheckState.Unchecked
            End If
        Next
    End Sub


    Private Sub bcgWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker3.DoWork

        updateDatasetFromUserControls()

    End Sub

    Private Sub bcgWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker3.RunWorkerCompleted
        ' Clears the view check boxes before the next page loads. Their values are already saved
        ' in ds.
        clearAllCheckMarks()

        ' Next stays on the last page instead of moving past it.
        If currentPage = numOfPagesToCreate Then
            currentPage = numOfPagesToCreate
        Else
            currentPage += 1
        End If

        If numOfPagesToCreate > 1 And currentPage = 1 Then
            lnkPrev.Enabled = True
            lnkNext.Enabled = True
        ElseIf currentPage > 1 And numOfPagesToCreate = currentPage Then
            lnkPrev.Enabled = True
            lnkNext.Enabled = False
        Else
            lnkPrev.Enabled = True
            lnkNext.Enabled = True
        End If

        If currentPage = 1 Then
            lastRecordSet = 0
        Else
            ' The number of records before the current page. For example, page 3 at 25 records per
            ' page gives 50. Page 1 gives 0.
            lastRecordSet = (currentPage - 1) * recordsPerPage
        End If

        lblPageNum.Text = "Page " + currentPage.ToString + " of " + numOfPagesToCreate.ToString

        loadImportGrid(ds)

        ' The popup is closed and the panels re-enabled only after the grid has been reloaded.
        thePopup.Close()
        Panel1.Enabled = True
        FlowLayoutPanel1.Enabled = True
    End Sub

    Private Sub bcgWorker4_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker4.DoWork

        updateDatasetFromUserControls()

    End Sub

    Private Sub bcgWorker4_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker4.RunWorkerCompleted
        clearAllCheckMarks()

        ' Previous stays on page 1 instead of going below it.
        If currentPage < 2 Then
            currentPage = 1
        Else
            currentPage -= 1
        End If

        If numOfPagesToCreate > 1 And currentPage = 1 Then
            lnkPrev.Enabled = False
            lnkNext.Enabled = True
        ElseIf currentPage > 1 And numOfPagesToCreate = currentPage Then
            lnkPrev.Enabled = True
            lnkNext.Enabled = False
        Else
            lnkPrev.Enabled = True
            lnkNext.Enabled = True
        End If

        If currentPage = 1 Then
            lastRecordSet = 0
        Else
            lastRecordSet = (currentPage - 1) * recordsPerPage
        End If

        lblPageNum.Text = "Page " + currentPage.ToString + " of " + numOfPagesToCreate.ToString

        loadImportGrid(ds)
        ' stillLoading is cleared only on the previous-page path.
        stillLoading = False

        thePopup.Close()
        Panel1.Enabled = True
        FlowLayoutPanel1.Enabled = True
    End Sub

    ''' <summary>
    ''' Check all for import. Only properties whose AllowImportProp is True are affected.
    ''' Assessments with ShowAssessmentOverwrite True are left alone because they use the overwrite
    ''' flag instead.
    ''' </summary>
    Private Sub bcgWorker5_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker5.DoWork
        'import all of the properties and assessments


        For Each dr As DataRow In ds.Tables(0).Rows
            If dr.Item("AllowImportProp") = True Then
                If dr.Item("Import Property") = False Then
                    dr.Item("Import Property") = True
                End If
                'if we are checking all the import settings then we need to also handle the assessments
                For Each dr2 As DataRow In ds.Tables(1).Rows
                    If dr.Item("propertyID") = dr2.Item("APropertyID") Then
                        If dr2.Item("Import Assessment") = False And dr2.Item("ShowAssessmentOverwrite") = False Then
                            dr2.Item("Import Assessment") = True
                        End If
                    End If
                Next
            End If
        Next

        'get a count of the number of properties and assessments selected to be imported
        Dim propCount As Integer = 0
        Dim assessmentCount As Integer = 0

        'count the properties
        For Each dr As DataRow In ds.Tables(0).Rows
            If dr.Item("Import Property") = True Then
                propCount = propCount + 1
            End If
        Next

        'count the assessments
        For Each dr As DataRow In ds.Tables(1).Rows
            If dr.Item("Import Assessment") = True Then
                assessmentCount = assessmentCount + 1
            End If
        Next

    End Sub

    Private Sub bcgWorker5_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker5.RunWorkerCompleted
        'tell us that we want to show all of the data available to the user
        For Each cc As Control In FlowLayoutPanel1.Controls

            'if this is an instance of ucPropertyView then we can use it 
            If cc.GetType.Name = "ucPropertyView" Then
                Dim pv As ucPropertyView = cc

                'set the check all or uncheck all flags in the picture
                pv.checkAllChecked = checkAllChecked
                If pv.allowImportProperty Then
                    pv.CheckAll()
                End If
            End If
        Next
        checkAllChecked = False
        thePopup.Close()
        Panel1.Enabled = True
        UltraPanel1.Enabled = True
        FlowLayoutPanel1.Enabled = True

    End Sub

    ''' <summary>
    ''' Uncheck all clears every import flag of importable properties. Unlike check all, this
    ''' includes assessments with ShowAssessmentOverwrite True.
    ''' </summary>
    Private Sub bcgWorker6_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker6.DoWork
        For Each dr As DataRow In ds.Tables(0).Rows
            If dr.Item("AllowImportProp") = True Then
                If dr.Item("Import Property") = True Then
                    dr.Item("Import Property") = False
                End If
                For Each dr2 As DataRow In ds.Tables(1).Rows
                    If dr.Item("propertyID") = dr2.Item("APropertyID") Then
                        If dr2.Item("Import Assessment") = True Then
                            dr2.Item("Import Assessment") = False
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub bcgWorker6_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker6.RunWorkerCompleted
        'tell us that we want to show all of the data available to the user
        For Each cc As Control In FlowLayoutPanel1.Controls

            'if this is an instance of ucPropertyView then we can use it 
            If cc.GetType.Name = "ucPropertyView" Then
                Dim pv As ucPropertyView = cc
                ' Views that do not allow import are skipped, in the same way DoWork skips rows
                ' whose AllowImportProp is False.
                If pv.allowImportProperty Then
                    pv.UnCheckAll()
                End If

            End If
        Next
        checkAllChecked = False
        thePopup.Close()
        Panel1.Enabled = True
        UltraPanel1.Enabled = True
        FlowLayoutPanel1.Enabled = True
    End Sub

    ''' <summary>
    ''' Overwrite applies only to properties whose AllowImportProp is False, the rows that check all
    ''' for import skips. Only assessments with ShowAssessmentOverwrite True are changed.
    ''' </summary>
    Private Sub bcgWorker7_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker7.DoWork

        'overwrite data for the properties that qualified
        If overwriteAllChecked = True Then
            For Each dr As DataRow In ds.Tables(0).Rows
                If dr.Item("AllowImportProp") = False Then
                    If dr.Item("OverwriteProp") = False Then
                        dr.Item("OverwriteProp") = True
                    End If

                    For Each dr2 As DataRow In ds.Tables(1).Rows
                        If dr.Item("propertyID") = dr2.Item("APropertyID") Then
                            If dr2.Item("ShowAssessmentOverwrite") = True AndAlso dr2.Item("Overwrite Assessment") = False Then
                                dr2.Item("Overwrite Assessment") = True
                            End If
                        End If
                    Next
                End If
            Next


        Else
            'not sure if we will uncheck the boxes, but will need to for the warning
            For Each dr As DataRow In ds.Tables(0).Rows
                If dr.Item("AllowImportProp") = False Then
                    If dr.Item("OverwriteProp") = True Then
                        dr.Item("OverwriteProp") = False
                    End If

                    For Each dr2 As DataRow In ds.Tables(1).Rows
                        If dr.Item("propertyID") = dr2.Item("APropertyID") Then
                            If dr2.Item("ShowAssessmentOverwrite") = True AndAlso dr2.Item("Overwrite Assessment") = True Then
                                dr2.Item("Overwrite Assessment") = False
                            End If
                        End If
                    Next
                End If
            Next


        End If

        'count the properties and assessments currently selected to be overwritten
        Dim propCount As Integer = 0
        Dim assessmentCount As Integer = 0

        For Each dr As DataRow In ds.Tables(0).Rows
            If dr.Item("OverwriteProp") = True Then
                propCount += 1
            End If
        Next

        For Each dr As DataRow In ds.Tables(1).Rows
            If dr.Item("Overwrite Assessment") = True Then
                assessmentCount += 1
            End If
        Next

    End Sub

    Private Sub bcgWorker7_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker7.RunWorkerCompleted
        'overwrite data for the properties that qualified
        For Each cc As Control In FlowLayoutPanel1.Controls
            'if this is an instance of ucPropertyView then we can use it 
            If cc.GetType.Name = "ucPropertyView" Then
                Dim pv As ucPropertyView = cc
                pv.overwriteAllChecked = overwriteAllChecked
                'if the check all was checked then we need to set the check boxes on the 
                'user control itself. The grid can't draw a check mark in the header
                'so we're using the header image of the user control to show that the user has
                'check all checkboxes
                If overwriteAllChecked And pv.allowImportProperty = False Then

                    'this is done in 3 parts
                    'first set the check marks on the properties, then the assessments
                    'finally set the pictures in the header to show that all of the boxes are checked
                    'in the user controls. the grid can't draw the check marks in the header
                    'the background worker doesn't allow us to reset the check mark images on 
                    'the user controls so this needs to be done synchronously from the UI thread

                    For Each dr As DataRow In ds.Tables(0).Rows
                        ' The box is checked only when the data row agrees, meaning the property
                        ' is not importable and OverwriteProp is set.
                        If pv.PropertyID = dr.Item("propertyID") AndAlso dr.Item("AllowImportProp") = False AndAlso dr.Item("OverwriteProp") = True Then
                            pv.cbOverwriteProperty.CheckState = CheckState.Checked
                        End If
                    Next

                    pv.CheckAll()
                ElseIf Not overwriteAllChecked And pv.allowImportProperty = False Then
                    For Each dr As DataRow In ds.Tables(0).Rows
                        If pv.PropertyID = dr.Item("propertyID") AndAlso dr.Item("AllowImportProp") = False AndAlso dr.Item("OverwriteProp") = False Then
                            pv.cbOverwriteProperty.CheckState = CheckState.Unchecked
                        End If
                    Next

                    pv.UnCheckAll()
                End If
            End If
        Next

        checkAllChecked = True


        thePopup.Close()
        Panel1.Enabled = True
        UltraPanel1.Enabled = True
        FlowLayoutPanel1.Enabled = True
    End Sub

    Private Sub cbOverwriteAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOverwriteAll.CheckedChanged
        ' Input stays disabled until a RunWorkerCompleted handler re-enables it. This includes the
        ' busy case below, where the running pass's handler does it.
        Panel1.Enabled = False
        UltraPanel1.Enabled = False
        FlowLayoutPanel1.Enabled = False

        If cbOverwriteAll.CheckState = CheckState.Checked Then
            overwriteAllChecked = True
        Else
            overwriteAllChecked = False
        End If

        ' A running pass is not restarted. The new box state is recorded, but the user is asked to
        ' toggle again.
        If bcgWorker7.IsBusy Then
            bcgWorker7.CancelAsync()
            MsgBox("Please try again ...", MsgBoxStyle.Information, "Check All")
        Else
            Dim parent As Form = Me.ParentForm
            Dim pnt As New Point(0, 0)
            ' PointToScreen of (0,0) gives the screen position of the parent's client area, not
            ' its outer window corner.
            pnt = parent.PointToScreen(pnt)
            ' Centers the popup with a fixed offset. For example, a client origin at (100, 50) on
            ' an 800 x 600 parent gives (350, 200). Dividing by 2 yields a Double, which is
            ' rounded when assigned to Integer.
            Dim pntX As Integer = pnt.X + (parent.Width / 2) - 150
            Dim pntY As Integer = pnt.Y + (parent.Height / 2) - 150
            Dim pntPopup As New Point(pntX, pntY)
            ' Closing a form shown with Show disposes it, so a popup used earlier has to be
            ' recreated.
            If thePopup.IsDisposed Then
                thePopup = New frmProcessing()
            End If
            thePopup.BannerText = "Applying Check Marks..."
            thePopup.Show()
            thePopup.Location = pntPopup
            bcgWorker7.RunWorkerAsync()
        End If
    End Sub

#Region "update progress"


    Private Sub bcgWorker8_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker8.DoWork

    End Sub

    ''' <summary>
    ''' DoWork is empty, so all of this runs in the completed handler on the UI thread. The loop
    ''' keeps running while the Shared inProgress flag stays True. If the flag is False on entry,
    ''' only "Please Wait..." is shown.
    ''' </summary>
    Private Sub bcgWorker8_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker8.RunWorkerCompleted

        'show the progress bar 
        Dim updatemaxed As Boolean = inProgress

        Dim displayStartupMessage As Boolean = True

        'update the message in the progress bar
        theProgressPopup.updateMessage("Please Wait...")

        theProgressPopup.Refresh()
        theProgressPopup.Update()

        'update the progress meter
        While updatemaxed = True

            'first increment the value displayed by 0, this will refresh the control so that it's not frozen
            theProgressPopup.pbShowPercentage.IncrementValue(0)

            ' No increment until maxProgressValue and onePercentValue are both positive, so
            ' signals sent before those are set are still pending when they are.
            If frmImport.maxProgressValue > 0 AndAlso frmImport.onePercentValue > 0.0 And frmImport.incrementProgressValue = True Then
                ' The message switches from "Please Wait..." to "Importing..." once, on the first
                ' real increment.
                If displayStartupMessage Then
                    'change the message in the user control
                    theProgressPopup.updateMessage("Importing...")
                    'refresh and update
                    theProgressPopup.Refresh()
                    theProgressPopup.Update()
                    displayStartupMessage = False
                End If

                'increase the value of the progress bar
                theProgressPopup.pbShowPercentage.IncrementValue(1)
                'reset the increment progress value - wait for the next update
                frmImport.incrementProgressValue = False
            End If

            ' From 90 onward this message replaces "Importing..." and is set again on every pass.
            If theProgressPopup.pbShowPercentage.Value >= 90 Then
                theProgressPopup.updateMessage("Verifying Imports...")
                theProgressPopup.Refresh()
            End If

            updatemaxed = inProgress
        End While
    End Sub
#End Region

End Class
