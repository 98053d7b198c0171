' Exports the grid of records to an Excel file on the desktop and handles the filter buttons and
' grid behaviour of the export form. The export path gets a free file name from CheckFileName,
' writes the grid through UltraGridExcelExporter1, and shows the saved path in frmMessage before
' closing the form. Filtering reads the search inputs with getValuesForSearch and then rebuilds
' the grid with getResults. Clearing resets the inputs and their backing fields, then calls
' getResults again.
Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms.CheckedListBox
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win

Partial Public Class frmExcelExport
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Each row's cells are disabled as the row is initialized, so the grid displays records but
   ''' cannot be edited.
   ''' </summary>
   Private Sub ugRecords_InitializeRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles ugRecords.InitializeRow
      For Each oCell As UltraGridCell In e.Row.Cells
         oCell.Activation = Activation.Disabled
      Next
   End Sub

   Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
      Dim FileName As String
      Dim folderPath As String
      Dim MessagePnt As Point
      Dim theMDIpnt As Point
      Dim theMDIx As Integer
      Dim theMDIy As Integer

      ' App styling is off while the export runs and is turned back on just before the form
      ' closes.
      ugRecords.UseAppStyling = False

      Cursor = System.Windows.Forms.Cursors.WaitCursor
      folderPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
      folderPath = folderPath & "\"
      'checks for file and appends with system date
      FileName = CheckFileName("FullSDEData")
      'exports the ultragrid to excel
      UltraGridExcelExporter1.Export(ugRecords, folderPath & FileName)
      MessagePnt = Nothing
      ' Finds the centre of the MDI parent in screen coordinates. For example, a parent at
      ' (100,50) sized 800x600 gives (500,350). The dialog's top-left corner is placed there.
      theMDIpnt = frmMDIParent.PointToScreen(New Point(0, 0))
      theMDIx = theMDIpnt.X + (frmMDIParent.Width / 2)
      theMDIy = theMDIpnt.Y + (frmMDIParent.Height / 2)
      MessagePnt.X = theMDIx
      MessagePnt.Y = theMDIy
      frmMessage.BannerText = "Full SDE Data Export"
      frmMessage.theMessage = "The data has been save here : " & folderPath & FileName
      frmMessage.StartPosition = FormStartPosition.Manual
      frmMessage.Location = MessagePnt
      frmMessage.ShowDialog()
      Cursor = System.Windows.Forms.Cursors.Default
      ugRecords.UseAppStyling = True

      Me.Close()
   End Sub

   ''' <summary>
   ''' Tries the desktop name theFileName.xls, then theFileName_2.xls, _3 and so on. It returns the
   ''' first name with no existing file, without the folder. If FullSDEData.xls and
   ''' FullSDEData_2.xls exist, the result is FullSDEData_3.xls.
   ''' </summary>
   Private Function CheckFileName(ByVal theFileName As String) As String
      Dim NoFile As Boolean = False
      Dim TheAppPath As String
      Dim count As Integer
      Dim suffix As String

      TheAppPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
      TheAppPath = TheAppPath & "\" & theFileName
      count = 1
      suffix = ""
      Do
         If count = 1 Then
            If System.IO.File.Exists(TheAppPath & ".xls") Then
               count = count + 1
            Else
               theFileName = theFileName & ".xls"
               NoFile = True
            End If
         Else
            If System.IO.File.Exists(TheAppPath & "_" & count & ".xls") Then
               count = count + 1
            Else
               theFileName = theFileName & "_" & count & ".xls"
               NoFile = True
            End If
         End If
      Loop Until NoFile = True
      Return theFileName
   End Function

   ''' <summary>
   ''' The search values are read before getResults runs, so the grid reflects the current inputs.
   ''' </summary>
   Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
      getValuesForSearch()
      getResults()
   End Sub

   ''' <summary>
   ''' The controls and the fields used by the filter are reset before getResults runs, so the grid
   ''' is rebuilt from the cleared criteria.
   ''' </summary>
   Private Sub btnClearAllFilters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAllFilters.Click
      tbSearchCriteria.ReadOnly = True
      'clear search filters
      cbStructureType.SelectedIndex = 0
      cbAssessmentDate.ResetText()
      cbMinDamaged.Text = ""
      cbMaxDamaged.Text = ""

      'clear textboxes
      tbSearchCriteria.Text = ""

      'clear search strings used in filter. 
      searchCriteria = ""
      StructureType = "Select One"

      MinPercentDamaged = ""
      MaxPercentDamaged = ""

      getResults()

   End Sub

   Private Sub bcgWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bcgWorker2.DoWork

   End Sub

   Private Sub bcgWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bcgWorker2.RunWorkerCompleted


   End Sub

   ''' <summary>
   ''' The wheel event goes to the form, and marking it handled stops the combo box from changing
   ''' its selection while scrolling.
   ''' </summary>
   Public Sub cbStructureType_MouseWheel(ByVal sender As Object, ByVal m As MouseEventArgs) Handles cbStructureType.MouseWheel
      '---pass the event to the form
      MyBase.OnMouseWheel(m)

      '---get the MouseEventArgs instance
      Dim e As System.Windows.Forms.HandledMouseEventArgs
      e = CType(m, System.Windows.Forms.HandledMouseEventArgs)

      '---mark it as being handled
      e.Handled = True
   End Sub

End Class
