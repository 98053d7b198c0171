' Lists attachments whose file is missing from the SDEAttachments folder under the data path, each
' with its assessment date and property address. When the form loads, getMissingPhotos reads every
' assessment and attachment once. For each missing file it builds a row, taking the date from
' getAssementDate and the address from a scan of the same assessment table, then binds the
' finished table to the grid.
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports BELMETEC.CALMEVIO.BELMETEC
Imports BELMETEC.CALMEVIO.DB.AccessDB
Imports System.IO
Imports System.Data

Public Class frmMissingPhotos

   Private Sub frmMissingPhotos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
      Me.getMissingPhotos()
   End Sub


   Public Sub getMissingPhotos()

      Dim AssessmentTbl As DataTable = New DataTable()

      AssessmentTbl = BELMETEC.CALMEVIO.BELMETEC.AssessmentDB.getAllAssessmentsAsDataTable()

      Dim photoTbl As DataTable = New DataTable()

      photoTbl = BELMETEC.CALMEVIO.BELMETEC.PhotoOperationDB.getAllAttachmentsToDataTable()

      Dim photoTbl2 As DataTable = New DataTable

      ' Columns added by name alone hold strings. PhotoName keeps the full stored path, not just
      ' the file name.
      photoTbl2.Columns.Add("AttachmentID")
      photoTbl2.Columns.Add("AssessmentID")
      photoTbl2.Columns.Add("InspectionDate")
      photoTbl2.Columns.Add("Address")
      photoTbl2.Columns.Add("City")
      photoTbl2.Columns.Add("PhotoName")

      For Each photoRow As DataRow In photoTbl.Rows
         ' Only the file name of the stored path is checked, so a file counts as present if it
         ' sits in SDEAttachments, whatever folder the stored path names.
         Dim infoFile As New IO.FileInfo(CStr(photoRow("ThePath")))

         If System.IO.File.Exists(BELMETEC.CALMEVIO.BELMETEC.Utilities.getDataPath() + "\SDEAttachments\" + infoFile.Name) = False Then
            ' A failure while building one row still lists that photo with the fields filled so
            ' far; the message goes to the console.
            Dim newRow As DataRow = photoTbl2.NewRow
            Try
               ' get attachment info.

               newRow("AttachmentID") = photoRow("AttachmentID").ToString
               newRow("AssessmentID") = photoRow("AssessmentID").ToString
               newRow("PhotoName") = photoRow("ThePath").ToString

               newRow("PhotoName") = photoRow("ThePath").ToString
               newRow("InspectionDate") = getAssementDate(AssessmentTbl, photoRow("AssessmentID").ToString)
               ' The first matching assessment supplies the address. If none matches, Address and
               ' City stay empty.
               For Each attRow As DataRow In AssessmentTbl.Rows
                  If attRow("AssessmentID") = photoRow("AssessmentID") Then
                     Dim propAddress As ThePropertyAddress = ThePropertyAddress.getPropertyAddress_PropertyID(CStr(attRow("PropertyID")))
                     newRow("Address") = propAddress.AddressLine1 + " " + propAddress.AddressLine2
                     newRow("City") = propAddress.City
                     Exit For
                  End If
               Next
               photoTbl2.Rows.Add(newRow)
            Catch ex As Exception
               Console.Write(ex.Message)
               ' A row the exception left detached is still added, so the photo is listed without
               ' being added twice.
               If newRow.RowState = DataRowState.Detached Then photoTbl2.Rows.Add(newRow)
            End Try
         End If

      Next


      grdMissingPhotos.DataSource = photoTbl2


   End Sub

   ''' <summary>
   ''' Returns the first matching assessment's date as text, or an empty string when no row has that
   ''' ID.
   ''' </summary>
   Public Function getAssementDate(ByVal tbl As DataTable, ByVal AssessmentID As String) As String
      Dim retDate As String = ""
      'get Assessment date
      For Each attRow As DataRow In tbl.Rows
         If attRow("AssessmentID") = AssessmentID Then
            retDate = CStr(attRow("DateOfAssessment"))
            Exit For
         End If
      Next
      Return retDate
   End Function




End Class
