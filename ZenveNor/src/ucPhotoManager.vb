Imports System.Collections.Specialized
Imports System.IO
Imports BELMETEC.CALMEVIO.BELMETEC
Imports System.Drawing.Imaging


Public Class ucPhotoManager

    Private OriginalImageName As String
    ''' <summary>
    ''' Full path of the file being uploaded. btnSelectFile_Click sets it from the dialog before
    ''' calling fileUpload, fileUpload points it at the copy inside OUTGOINGDIRECTORY and then
    ''' empties it after the record is written, and fileUpload shows "Please select a file to
    ''' upload!" when it is empty.
    ''' </summary>
    Private OriginalFileLocation As String
    ''' <summary>
    ''' Bare file name (FileInfo.Name) of the selected file, joined to OUTGOINGDIRECTORY to form the
    ''' destination path. Because the source folder is dropped, two files with the same name from
    ''' different folders map to the same destination and reach the overwrite prompt.
    ''' </summary>
    Private OriginalFileName As String
    ''' <summary>
    ''' TMPHEIGHT and TMPWIDTH are both set to 600 in PhotoControl_Load and passed as the size to
    ''' GetThumbnailImage in LoadAttachments.
    ''' </summary>
    Private TMPHEIGHT As Integer
    Private TMPWIDTH As Integer
    ''' <summary>
    ''' Set to True when fileUpload treats the selected file as a picture and re-encodes it, and to
    ''' False when it copies the file as a document.
    ''' </summary>
    Private bPic As Boolean
    ''' <summary>
    ''' Data path plus "\SDEAttachments\", which already ends in a separator. fileUpload adds
    ''' another "\" before the file name, and the Replace of "\\" with "\" near the end of
    ''' fileUpload collapses that doubled separator before the rename.
    ''' </summary>
    Private OUTGOINGDIRECTORY As String
    ''' <summary>
    ''' Horizontal offset of the next tile column. It is reset to 0 at the start of LoadAttachments
    ''' and by the delete handlers, and grows by 128 per tile, so the third tile sits at x = 10 +
    ''' 256 = 266.
    ''' </summary>
    Private location1 As Integer = Nothing
    Private location2 As Integer = Nothing
    ''' <summary>
    ''' Copy of OriginalFileName that fileUpload uses to rebuild the destination path.
    ''' </summary>
    Private NewFileName As String
    ''' <summary>
    ''' Text from txtDesc captured during an upload and passed to updPhoto. LoadAttachments declares
    ''' a local with the same name, so its assignments there leave this field unchanged.
    ''' </summary>
    Private Desc As String
    Private flag As Integer
    ''' <summary>
    ''' Stored path of the record last opened, read from the database record by picPhoto_Click and
    ''' docLabel_Click.
    ''' </summary>
    Dim d_path As String = ""

    Public m_GUIDString As String
    ''' <summary>
    ''' Key for every database call in the control. When it is empty, PhotoControl_Load loads
    ''' nothing and leaves OUTGOINGDIRECTORY unset.
    ''' </summary>
    Public AssessmentID As String = ""
    ''' <summary>
    ''' Stored path of the attachment now treated as current. btnUpdateDesc_Click writes the
    ''' description against it. It is set by the tile click handlers, by LoadAttachments for the
    ''' default picture, and by fileUpload after an upload.
    ''' </summary>
    Public m_attachPath As String
    ''' <summary>
    ''' theMessage and confirmForm hold a new dialog each time one is shown; the field keeps only
    ''' the most recent one.
    ''' </summary>
    Private theMessage As frmMessage
    Private confirmForm As frmConfirm
    ''' <summary>
    ''' AttachmentID of the record with DisplayDefault, found by LoadAttachments.
    ''' defaultImage_CheckChanged uses it to find the "lbDefault&amp;" label and to clear the old
    ''' default in the database before setting a new one.
    ''' </summary>
    Private DefaultID As String

    ''' <summary>
    ''' Runs on the control's Load event. It fills the tile panel only when the assessment's photo
    ''' lookup returns a non-Nothing Path. Either way OUTGOINGDIRECTORY is set, so uploads work for
    ''' an assessment that has no attachments yet.
    ''' </summary>
    Public Sub PhotoControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TMPHEIGHT = 600
        TMPWIDTH = 600
        If AssessmentID.Length <> 0 Then
            Dim FolderPath As String = ""
            Dim bCreateFolder As String = "dir"
            Dim photodb As PhotoOperation = Nothing
            photodb = PhotoOperation.getPhotoByAssessmentID(AssessmentID)
            If Not photodb.Path Is Nothing Then
                FolderPath = photodb.Path
                Dim lastIndex As Integer = FolderPath.LastIndexOf("\")
                Dim folder As Object = FolderPath.Substring(0, lastIndex)
                ' Both branches set the same upload folder; only the branch that found an existing
                ' record calls LoadAttachments.
                OUTGOINGDIRECTORY = Utilities.getDataPath & "\SDEAttachments\"
                LoadAttachments()
            Else
                OUTGOINGDIRECTORY = Utilities.getDataPath & "\SDEAttachments\"
            End If
        End If
        ' Tiles are laid out in one horizontal row that widens by 128 pixels per attachment, so
        ' AutoScroll lets the user reach tiles beyond the panel's width.
        Me.picTHMPanel.AutoScroll = True
        Me.picDetailer.SizeMode = PictureBoxSizeMode.Zoom

    End Sub

    ''' <summary>
    ''' Builds one column per attachment record at x = 10 + location1. Each column has a 128x128
    ''' PictureBox at y = 5, a name label at y = 148, a Delete button below the label, and for
    ''' pictures either a default checkbox or a "Default Image" label below the button. It adds to
    ''' picTHMPanel without removing existing controls, which is why the handlers clear the panel
    ''' before calling it. An exception stops the loop, is published through ErrorWriter, and leaves
    ''' the tiles added so far in place.
    ''' </summary>
    Private Sub LoadAttachments()
        ''Retrieve ALL prior loss attachments from the database
        Me.Cursor = Cursors.WaitCursor

        Dim Desc As String = ""

        Dim p As New PhotoOperationCollection()
        ' The collection returned by getAttachments replaces the empty one created just above.
        p = PhotoOperation.getAttachments(AssessmentID)

        ' The layout starts again at the left edge of the panel on every rebuild.
        Me.location1 = 0
        Me.location2 = 0

        Try

            For Each imageItem As PhotoOperation In p

                '' Pictures go in the panel and other docs get thumbnails.
                If (imageItem.Type) Then
                    If (imageItem.DisplayDefault) Then
                        DefaultID = imageItem.AttachmentID
                    End If
                    ''Load Pictures to the panel
                    Dim imgLoc As String = imageItem.Path
                    Desc = imageItem.Description
                    ' LoadImage reads the whole file into memory, so the tile's Bitmap holds no
                    ' lock on the stored file, and picButton_Click can later delete that file
                    ' while the tile still shows it.
                    Dim b As New Bitmap(LoadImage(imgLoc))


                    Dim imgThumb As Image = b.GetThumbnailImage(TMPHEIGHT, TMPWIDTH, New Image.GetThumbnailImageAbort(AddressOf ThumbNailAbort), IntPtr.Zero)

                    Dim pictureBox1 As New PictureBox
                    ' ImageLocation keeps the stored path. For picture tiles the Tag is never set,
                    ' so picPhoto_Click falls back to this value both for the preview and for the
                    ' record lookup.
                    pictureBox1.ImageLocation = imgLoc
                    pictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                    pictureBox1.Image = b
                    pictureBox1.Cursor = System.Windows.Forms.Cursors.Hand

                    pictureBox1.AutoSize = False
                    pictureBox1.Width = 128
                    pictureBox1.Height = 128
                    pictureBox1.Location = New Point(10 + location1, 5)
                    AddHandler pictureBox1.Click, AddressOf picPhoto_Click

                    picTHMPanel.Controls.Add(pictureBox1)

                    Dim lbName As New Label

                    ' Extracts the file name after the last "\" for the label. For
                    ' "D:\data\SDEAttachments\abc.jpg", nLast points at the final "\" and the
                    ' Substring yields "abc.jpg". With no "\", LastIndexOf returns -1 and the
                    ' whole string is kept.
                    Dim sFileName As String = imgLoc
                    Dim nLength As Integer = sFileName.Length
                    Dim nLast As Integer = sFileName.LastIndexOf("\")

                    sFileName = sFileName.Substring(nLast + 1, nLength - (nLast + 1))

                    lbName.Text = sFileName
                    ' The label sits 20 pixels below the 128-pixel picture, at y = 148.
                    lbName.Location = New Point(10 + location1, 20 + pictureBox1.Height)
                    picTHMPanel.Controls.Add(lbName)

                    Dim btnDelPic As New Infragistics.Win.Misc.UltraButton
                    btnDelPic.Text = "Delete"
                    ' The button's Name carries the full stored path, which picButton_Click reads
                    ' back to delete both the record and the file.
                    btnDelPic.Name = imgLoc
                    btnDelPic.Location = New Point(10 + location1, 20 + lbName.Height + pictureBox1.Height)
                    AddHandler btnDelPic.Click, AddressOf picButton_Click
                    picTHMPanel.Controls.Add(btnDelPic)

                    ' Non-default pictures get a checkbox named "cbDefault&" plus the
                    ' AttachmentID, so that defaultImage_CheckChanged can split on "&" to recover
                    ' the ID. For example, "cbDefault&42" yields "42".
                    If Not imageItem.DisplayDefault Then
                        Dim rbDefault As New CheckBox
                        rbDefault.Text = "Set as Default"
                        rbDefault.Name = "cbDefault&" & imageItem.AttachmentID
                        rbDefault.Location = New Point(10 + location1, 20 + lbName.Height + pictureBox1.Height + btnDelPic.Height)
                        AddHandler rbDefault.CheckedChanged, AddressOf defaultImage_CheckChanged
                        picTHMPanel.Controls.Add(rbDefault)
                        location1 = location1 + pictureBox1.Width
                    Else
                        ' The default picture gets a label instead of a checkbox. Its name,
                        ' "lbDefault&" plus the ID, is what defaultImage_CheckChanged searches for
                        ' when another picture is made the default.
                        Dim lbDefault As New Label
                        lbDefault.Text = "Default Image"
                        lbDefault.Name = "lbDefault&" & imageItem.AttachmentID
                        lbDefault.Location = New Point(10 + location1, 20 + lbName.Height + pictureBox1.Height + btnDelPic.Height)
                        picTHMPanel.Controls.Add(lbDefault)
                        location1 = location1 + pictureBox1.Width
                        ' Making the default current lets Update Description edit its text without
                        ' the user clicking a tile first.
                        Me.m_attachPath = imageItem.Path
                    End If

                    ' The default record is also shown in the large preview with its description.
                    ' If several records carry DisplayDefault, the last one processed is the one
                    ' left in the preview.
                    If imageItem.DisplayDefault Then
                        Me.picDetailer.Image = LoadImage(imgLoc)
                        Me.txtDesc.Text = imageItem.Description
                        Continue For
                    End If
                Else
                    'Load Other Doc Type to the panel
                    '' Load files of other types than jpg
                    Dim sFileName As String = imageItem.Path
                    ' Same name extraction as for pictures; the part after the last "\" becomes
                    ' the label text.
                    Dim nLast As Integer = sFileName.LastIndexOf("\")
                    Dim nLength As Integer = sFileName.Length
                    Dim strOUT As Object = sFileName.Substring(nLast + 1, nLength - (nLast + 1))
                    Dim pictureBox1 As New PictureBox
                    ' FileInfo is used only for its Extension. Upper-casing the extension makes
                    ' ".pdf" and ".PDF" match the same case, but the match is exact, so
                    ' "notes.docx" gives ".DOCX" and falls to the unknown logo.
                    Dim fi As New System.IO.FileInfo(imageItem.Path)
                    Dim sPath As String = ""
                    Select Case fi.Extension.ToUpper
                        Case ".DOC"
                            sPath = "\Images\word-logo.jpg"
                        Case ".XLS"
                            sPath = "\Images\excel-logo.jpg"
                        Case ".PPT"
                            sPath = "\Images\powerpoint-logo.jpg"
                        Case ".MDB"
                            sPath = "\Images\access-logo.jpg"
                        Case ".PDF"
                            sPath = "\Images\pdf-logo.jpg"
                        Case Else
                            sPath = "\Images\unknown-logo.jpg"
                    End Select

                    ' The tile shows the logo from the application's Images folder rather than the
                    ' stored file itself.
                    pictureBox1.ImageLocation = My.Application.Info.DirectoryPath & sPath
                    ' Tag holds the stored path, which picPhoto_Click uses for the description.
                    pictureBox1.Tag = imageItem.Path
                    pictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                    pictureBox1.AutoSize = False
                    pictureBox1.Width = 128
                    pictureBox1.Height = 128
                    pictureBox1.Location = New Point(10 + location1, 5)
                    AddHandler pictureBox1.Click, AddressOf picPhoto_Click
                    picTHMPanel.Controls.Add(pictureBox1)

                    Dim lbTHMName As New Label

                    lbTHMName.Cursor = System.Windows.Forms.Cursors.Hand
                    lbTHMName.Location = New Point(10 + location1, 20 + pictureBox1.Height)
                    lbTHMName.Text = strOUT
                    ' The label's Name carries the full stored path, which docLabel_Click uses to
                    ' open the file and to look up its record.
                    lbTHMName.Name = sFileName
                    ' The underline makes the file name look like a link, since clicking it opens
                    ' the document.
                    lbTHMName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, System.Drawing.FontStyle.Underline)
                    AddHandler lbTHMName.Click, AddressOf docLabel_Click
                    picTHMPanel.Controls.Add(lbTHMName)

                    Dim btnDelDoc As New Infragistics.Win.Misc.UltraButton
                    btnDelDoc.Text = "Delete"
                    ' The Delete button's Name carries the stored path for docButton_Click.
                    btnDelDoc.Name = sFileName
                    btnDelDoc.Location = New Point(10 + location1, 20 + lbTHMName.Height + pictureBox1.Height)
                    AddHandler btnDelDoc.Click, AddressOf docButton_Click
                    picTHMPanel.Controls.Add(btnDelDoc)

                    ' Document tiles advance the same 128 pixels as picture tiles, so the two
                    ' kinds share one continuous row.
                    location1 = location1 + pictureBox1.Width
                End If 'If (imageItem.Type) Then


            Next

        Catch ex As Exception

            ' The failure details go to ErrorWriter; no dialog is shown from here, and the panel
            ' keeps the tiles built before the failure.
            Dim nvcAddInfo As New NameValueCollection

            nvcAddInfo.Add("Form Name", Me.Name)
            nvcAddInfo.Add("Date / Time", Now)
            nvcAddInfo.Add("Stack Trace", ex.StackTrace)
            nvcAddInfo.Add("The Source", ex.Source)

            ErrorWriter.Publish(ex, nvcAddInfo)

        End Try
        ' Sits outside the Try, so the cursor is restored after an error as well.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' btnUpdateDesc stays disabled while the dialog and the upload run, and is enabled again
    ''' afterwards, including when the dialog is cancelled.
    ''' </summary>
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click

        Me.Cursor = Cursors.WaitCursor
        '' Use Open File dialog to upload a picture and save the file in a location
        Me.btnUpdateDesc.Enabled = False
        ' Only an OK result with a non-empty file name goes on to the upload.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK AndAlso OpenFileDialog1.FileName <> "" Then
            If OpenFileDialog1.CheckPathExists Then
                ' fileUpload receives the chosen path through this field rather than through a
                ' parameter.
                OriginalFileLocation = OpenFileDialog1.FileName
                Call fileUpload()
            End If
        End If
        Me.btnUpdateDesc.Enabled = True

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads a stored photo or a type logo through the file layer, which takes the program's "\" and
    ''' lower-cased paths under Mono; GDI+ itself would be handed the path as it stands.
    ''' </summary>
    Friend Shared Function LoadImage(ByVal path As String) As Image
        ' The file is closed once ReadAllBytes returns, so the returned Image holds no lock on the
        ' file. Image.FromStream needs its stream for the image's lifetime, which is why the
        ' MemoryStream is left open here.
        Return Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(path)))
    End Function

    ''' <summary>
    ''' Callback required by GetThumbnailImage; returning False never cancels the thumbnail.
    ''' </summary>
    Private Function ThumbNailAbort() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Copy file from one location to another
    ''' </summary>
    ''' <param name="slocFile"></param>
    ''' <param name="sdesFile"></param>
    ''' <remarks></remarks>
    Private Sub CopyFile(ByVal slocFile As String, ByVal sdesFile As String)
        ' An existing destination is deleted first because FileInfo.CopyTo without the overwrite
        ' flag throws when the target exists. Any exception, such as a missing source or a locked
        ' target, is caught and ignored, and the caller goes on as if the copy had run.
        Try
            Dim nFileName As New System.IO.FileInfo(slocFile)

            If System.IO.File.Exists(sdesFile) = True Then
                System.IO.File.Delete(sdesFile)
                nFileName.CopyTo(sdesFile)
            Else
                nFileName.CopyTo(sdesFile)
            End If
            nFileName = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected file into OUTGOINGDIRECTORY and records it for AssessmentID. If a record
    ''' already exists for the destination path, the user is asked to overwrite: ".jpg" names are
    ''' re-encoded, other files are copied, and the description is updated. Otherwise picture names
    ''' are re-encoded and added as pictures, and other files are copied and added as documents.
    ''' After that branch, the record is read, deleted and re-inserted under a GUID file name, the
    ''' file on disk is renamed to match, and the panel is rebuilt.
    ''' </summary>
    Private Sub fileUpload()
        ''Once file is selected, verify for image file.
        ''Load image into picturebox and original file copied 
        ''to the application default image folder

        Try
            ' An empty source path skips all file work and shows the "Please select a file"
            ' message instead.
            If OriginalFileLocation <> "" Then

                Dim nFileName As New System.IO.FileInfo(OriginalFileLocation)

                ' Only the name is kept, so the destination is always directly inside
                ' OUTGOINGDIRECTORY.
                OriginalFileName = nFileName.Name

                ' The folder is created on the first upload; CreateDirectory also creates any
                ' missing parent folders.
                If Not System.IO.Directory.Exists(Me.OUTGOINGDIRECTORY) Then
                    System.IO.Directory.CreateDirectory(OUTGOINGDIRECTORY)
                End If

                If System.IO.File.Exists(Me.OUTGOINGDIRECTORY & "\" & OriginalFileName) = False Then

                    System.IO.File.Delete(Me.OUTGOINGDIRECTORY & "\" & OriginalFileName)

                End If

                Dim picName As Object
                ' With OUTGOINGDIRECTORY "D:\data\SDEAttachments\" and file "a.jpg", picName is
                ' "D:\data\SDEAttachments\\a.jpg". That string, doubled separator included, is
                ' what getPhotoByPath and delPhoto receive below.
                picName = Me.OUTGOINGDIRECTORY & "\" & OriginalFileName

                Dim picDB As New PhotoOperationCollection
                Dim p As PhotoOperation
                ' A non-Nothing Path on the result means an earlier upload of a file with this
                ' name is already recorded for the assessment.
                p = PhotoOperation.getPhotoByPath(AssessmentID, picName)

                ''Check if image already exist if it does ask if its a new image or not.
                If Not p.Path Is Nothing Then

                    Dim theResult As Boolean
                    ' Centers a 300-pixel-wide box on the control. A control at screen (100, 50)
                    ' measuring 800 by 600 gives (100 + 400 - 150, 50 + 300 - 150) = (350, 200).
                    Dim anchorPoint As Point = Me.PointToScreen(New Point(0, 0))
                    Dim xPos As Integer = anchorPoint.X + Me.Width / 2 - 150
                    Dim yPos As Integer = anchorPoint.Y + Me.Height / 2 - 150
                    Dim theLocation As New Point(xPos, yPos)

                    confirmForm = New frmConfirm
                    confirmForm.BannerText = "Attachments"
                    confirmForm.theMessage = ""
                    confirmForm.theQuestion = "The file already exist do you want to overwrite it?"
                    confirmForm.bt1Text = "Yes"
                    confirmForm.bt2Text = "No"

                    ' The answer is read from theResult after ShowDialog returns, and then the
                    ' form is closed and disposed.
                    confirmForm.ShowDialog()
                    confirmForm.Location = theLocation
                    theResult = confirmForm.theResult
                    confirmForm.Close()
                    confirmForm.Dispose()

                    If theResult Then

                        ' Only names containing ".JPG" anywhere, in any case, are re-encoded on
                        ' overwrite, so "photo.jpg.txt" also takes this branch. GIF and BMP files
                        ' are copied byte for byte in the Else branch. Because And evaluates both
                        ' sides, OriginalFileName must be non-Nothing, which it is, since it comes
                        ' from FileInfo.Name.
                        If Not OriginalFileName = "" And OriginalFileName.ToUpper.Contains(".jpg".ToUpper) Then
                            ''Check for "jpg" and for an animation

                            If OriginalFileLocation.ToUpper.Contains(".GIF") Then
                                Dim originalImage As System.Drawing.Image = System.Drawing.Image.FromFile(OriginalFileLocation)
                                Dim originalGuid As Guid = originalImage.FrameDimensionsList(0)
                                Dim theFrameDimension = New System.Drawing.Imaging.FrameDimension(originalGuid)
                                Dim theFrameCount As Integer = originalImage.GetFrameCount(theFrameDimension)
                                If (theFrameCount > 1) Then
                                    Dim anchorPoint1 As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
                                    Dim xPos1 As Integer = anchorPoint1.X + Me.ParentForm.Width / 2 - 150
                                    Dim yPos1 As Integer = anchorPoint1.Y + Me.ParentForm.Height / 2 - 150
                                    Dim theLocation1 As New Point(xPos1, yPos1)
                                    theMessage = New frmMessage
                                    theMessage.BannerText = "Attachments"
                                    theMessage.theMessage = "This application can't upload an animated file."
                                    theMessage.ShowDialog()
                                    theMessage.Location = theLocation1
                                    Try
                                        System.IO.File.Delete(Me.OUTGOINGDIRECTORY & "\" & OriginalFileName)
                                        Exit Sub
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If
                            ' bPic marks this upload as a picture.
                            bPic = True
                            '' If file is pic then copy it to the application folder then display in the picturebox
                            Dim origImage As New Bitmap(OriginalFileLocation)

                            Dim dpi As Integer = 20
                            Dim thmrec As New Rectangle(0, 0, 20, 20)

                            ' SetResolution changes only the DPI stored in the image, not its
                            ' pixel size, so the saved copy carries 20 DPI with the same width and
                            ' height.
                            origImage.SetResolution(dpi, dpi)

                            ' Image.Save with only a file name writes in the image's raw format,
                            ' so a JPEG source is written back as JPEG.
                            origImage.Save((Me.OUTGOINGDIRECTORY & "\" & OriginalFileName).Replace("\", "/"))
                            Me.NewFileName = OriginalFileName
                            ' OriginalFileLocation now points at the copy in the upload folder,
                            ' which is the key updPhoto uses.
                            Me.OriginalFileLocation = Me.OUTGOINGDIRECTORY & "\" & NewFileName
                            Me.Desc = txtDesc.Text()

                            ''Update to Database
                            PhotoOperationDB.updPhoto(Desc, AssessmentID, OriginalFileLocation)

                            nFileName = Nothing
                            origImage = Nothing

                            ' Clearing the description and the source path keeps them from
                            ' carrying into the next upload.
                            Me.txtDesc.Text = ""
                            Me.OriginalFileLocation = ""
                        Else

                            ' Non-JPG files on overwrite are copied as raw bytes; CopyFile deletes
                            ' the old file at the destination first.
                            bPic = False
                            Desc = txtDesc.Text()

                            CopyFile(OriginalFileLocation, OUTGOINGDIRECTORY & "\" & OriginalFileName)

                            Me.NewFileName = OriginalFileName
                            Me.OriginalFileLocation = OUTGOINGDIRECTORY & "\" & NewFileName

                            ''Update to Database
                            PhotoOperationDB.updPhoto(Desc, AssessmentID, OriginalFileLocation)
                            Me.txtDesc.Text = ""
                            Me.OriginalFileLocation = ""
                        End If
                    End If

                Else
                    '' if new image and insert db

                    If Not OriginalFileName = "" And (OriginalFileName.ToUpper.Contains(".jpg".ToUpper) Or OriginalFileName.ToUpper.Contains(".gif".ToUpper) Or OriginalFileName.ToUpper.Contains(".bmp".ToUpper)) Then


                        ' A GIF whose first frame dimension holds more than one frame is refused.
                        ' The message is shown, the file at the destination path is deleted, and
                        ' the method returns before the file is saved or any record is written.
                        If OriginalFileLocation.ToUpper.Contains(".GIF") Then
                            Dim originalImage As System.Drawing.Image = System.Drawing.Image.FromFile(OriginalFileLocation)
                            Dim originalGuid As Guid = originalImage.FrameDimensionsList(0)
                            Dim theFrameDimension = New System.Drawing.Imaging.FrameDimension(originalGuid)
                            Dim theFrameCount As Integer = originalImage.GetFrameCount(theFrameDimension)
                            If (theFrameCount > 1) Then
                                Dim anchorPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
                                Dim xPos As Integer = anchorPoint.X + Me.ParentForm.Width / 2 - 150
                                Dim yPos As Integer = anchorPoint.Y + Me.ParentForm.Height / 2 - 150
                                Dim theLocation As New Point(xPos, yPos)
                                theMessage = New frmMessage
                                theMessage.BannerText = "Attachments"
                                theMessage.theMessage = "This application can't upload an animated file."
                                theMessage.ShowDialog()
                                theMessage.Location = theLocation
                                Try
                                    System.IO.File.Delete(Me.OUTGOINGDIRECTORY & "\" & OriginalFileName)
                                    Exit Sub
                                Catch ex As Exception
                                End Try
                            End If
                        End If

                        bPic = True
                        '' If file is pic then copy it to the application folder then display in the picturebox
                        Dim origImage As New Bitmap(OriginalFileLocation)

                        Dim dpi As Integer = 20
                        Dim thmrec As New Rectangle(0, 0, 20, 20)

                        origImage.SetResolution(dpi, dpi)

                        ' The preview is loaded from the original source path, before
                        ' OriginalFileLocation is switched to the copy. PictureBox.Load reads the
                        ' image synchronously.
                        Me.picDetailer.ImageLocation = Me.OriginalFileLocation
                        Me.picDetailer.SizeMode = PictureBoxSizeMode.Zoom
                        Me.picDetailer.Load()
                        origImage.Save((Me.OUTGOINGDIRECTORY & "\" & OriginalFileName).Replace("\", "/"))
                        Me.NewFileName = OriginalFileName
                        Me.OriginalFileLocation = Me.OUTGOINGDIRECTORY & "\" & NewFileName

                        '' At this point this is the main display if selected from the Tab
                        '' So we need to assign it to see it
                        Me.picDetailer.Name = Me.OriginalFileLocation

                        ''verified if file is image, copy the file to Outgoing_Images directory
                        ''after this user enter desc for image and click Save Description button
                        ''to save the image at OUTGOING_IMAGES folder...
                        '' Again this is the images path for now we need to store more than one variable for many images.
                        Me.m_attachPath = Me.OriginalFileLocation
                        Me.Desc = txtDesc.Text()

                        'Process the default here
                        PhotoOperation.addPhoto(Guid.NewGuid.ToString.ToUpper, "", AssessmentID, True, Me.OriginalFileLocation, False)

                        nFileName = Nothing
                        origImage = Nothing

                        Me.txtDesc.Text = ""
                        Me.OriginalFileLocation = ""

                    Else
                        '' Load files of other types than jpg
                        Dim sPath As String = ""
                        ' Chooses the preview logo with the same exact extension mapping as
                        ' LoadAttachments, so ".DOCX" gets the unknown logo.
                        Select Case nFileName.Extension.ToUpper
                            Case ".DOC"
                                sPath = "\Images\word-logo.jpg"

                            Case ".XLS"
                                sPath = "\Images\excel-logo.jpg"

                            Case ".PPT"
                                sPath = "\Images\powerpoint-logo.jpg"

                            Case ".MDB"
                                sPath = "\Images\access-logo.jpg"

                            Case ".PDF"
                                sPath = "\Images\pdf-logo.jpg"

                            Case Else
                                sPath = "\Images\unknown-logo.jpg"

                        End Select

                        Me.picDetailer.ImageLocation = My.Application.Info.DirectoryPath & sPath
                        Me.picDetailer.SizeMode = PictureBoxSizeMode.Zoom
                        ' The logo is decoded through LoadImage, so the preview holds no lock on
                        ' the file in the application folder.
                        Me.picDetailer.Image = LoadImage(Me.picDetailer.ImageLocation)
                        Me.Desc = txtDesc.Text()

                        ''Copy the Original File into Outgoing File
                        CopyFile(OriginalFileLocation, OUTGOINGDIRECTORY & "\" & OriginalFileName)

                        Me.NewFileName = OriginalFileName
                        Me.OriginalFileLocation = Me.OUTGOINGDIRECTORY & "\" & NewFileName

                        Me.picDetailer.Name = OriginalFileLocation
                        Me.m_attachPath = OriginalFileLocation

                        ''Update to Database
                        PhotoOperationDB.addPhoto(Guid.NewGuid.ToString, "", AssessmentID, False, OriginalFileLocation, False)
                        Me.txtDesc.Text = ""
                        Me.OriginalFileLocation = ""
                    End If
                End If 'If Not p.Path Is Nothing Then

                ' The earlier record is read before delPhoto removes it, so its description and type
                ' can be carried into the record inserted below. Swapping these two calls would lose
                ' them.
                Dim p2 As PhotoOperation
                'Delete selected files/photos
                p2 = PhotoOperation.getPhotoByPath(AssessmentID, picName)
                PhotoOperationDB.delPhoto(AssessmentID, picName)
                'Rename the file
                picName = Replace(picName, "\\", "\")
                ' picName has just had its doubled separator collapsed, so
                ' "...SDEAttachments\\a.jpg" becomes "...SDEAttachments\a.jpg", and FileInfo.Name
                ' is the bare "a.jpg" used in the replacements below.
                Dim fi As New System.IO.FileInfo(picName)
                ' The new name is a fresh GUID plus the original extension, so "a.jpg" becomes
                ' "<guid>.jpg". RenameFile takes only the new name and keeps the file in its
                ' folder, and the stored path is picName with "a.jpg" replaced by that name.
                Dim strNewName As String = (System.Guid.NewGuid.ToString() & fi.Extension)
                My.Computer.FileSystem.RenameFile(picName, strNewName)
                'Insert new record for the file
                PhotoOperationDB.addPhoto(System.Guid.NewGuid.ToString, p2.Description, AssessmentID, p2.Type, Replace(picName, fi.Name, strNewName), False)
                'call again the loadattachments function to display all photos/files
                Console.Write(picName & AssessmentID)
                ' The panel is cleared because LoadAttachments only adds controls.
                picTHMPanel.Controls.Clear()
                LoadAttachments()
                ' Update Description now targets the renamed file's record.
                m_attachPath = Replace(picName, fi.Name, strNewName)


            Else 'If OriginalFileLocation <> "" Then
                ' Nothing was selected, so only a message is shown and no file or record is
                ' touched.
                Dim anchorPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
                Dim xPos As Integer = anchorPoint.X + Me.ParentForm.Width / 2 - 150
                Dim yPos As Integer = anchorPoint.Y + Me.ParentForm.Height / 2 - 150
                Dim theLocation As New Point(xPos, yPos)
                theMessage = New frmMessage
                theMessage.BannerText = "Attachments"
                theMessage.theMessage = "Please select a file to upload!"
                theMessage.ShowDialog()
                theMessage.Location = theLocation
            End If

        Catch ex As Exception
            ' Any failure shows a generic message and nothing is logged. Steps already completed,
            ' such as a saved file or a changed record, are not undone.
            Dim anchorPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim xPos As Integer = anchorPoint.X + Me.ParentForm.Width / 2 - 150
            Dim yPos As Integer = anchorPoint.Y + Me.ParentForm.Height / 2 - 150
            Dim theLocation As New Point(xPos, yPos)

            theMessage = New frmMessage
            theMessage.BannerText = "Attachments"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
            theMessage.Location = theLocation
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Shows a clicked tile in the large preview and loads the description of its record. For
    ''' picture tiles the preview is the stored file; for document tiles it is the logo, and the
    ''' record is found through the path in the tile's Tag.
    ''' </summary>
    Private Sub picPhoto_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Cursor = Cursors.WaitCursor

        'Retrieve the image location from database and display in the imgbox 
        Try
            ' The previous preview image is disposed before it is replaced, which releases its
            ' GDI+ resources.
            If Me.picDetailer.Image Is Nothing Then
            Else
                Me.picDetailer.Image.Dispose()
                Me.picDetailer.Image = Nothing
            End If

            ' For document entries the thumbnail's ImageLocation is the icon in the application's
            ' Images folder, so m_attachPath and the description come from the stored path in its
            ' Tag instead.
            Dim sLoc As String = CType(sender, PictureBox).ImageLocation

            Me.picDetailer.ImageLocation = sLoc
            Me.picDetailer.SizeMode = PictureBoxSizeMode.Zoom
            Me.picDetailer.Name = sLoc
            ' TryCast yields Nothing for picture tiles, whose Tag is unset, so If falls back to
            ' the ImageLocation. A document tile's Tag holds its stored path, which replaces the
            ' logo path here.
            m_attachPath = If(TryCast(CType(sender, PictureBox).Tag, String), sLoc)
            Me.picDetailer.Image = LoadImage(sLoc)

            Dim p As New PhotoOperationCollection()
            Dim imgitem As PhotoOperation
            ' The record is looked up by assessment and the stored path, and its description fills
            ' txtDesc.
            imgitem = PhotoOperation.getPhotoByPath(AssessmentID, m_attachPath)

            Dim sDesc As String = ""

            sDesc = imgitem.Description
            ''Add the path update
            Me.d_path = imgitem.Path
            Me.txtDesc.Text = sDesc

            Dim nLast As Integer = sLoc.LastIndexOf("\")
            Dim nLength As Integer = sLoc.Length

            Dim strOUT As Object = sLoc.Substring(nLast + 1, nLength - (nLast + 1))

        Catch ex As Exception
            ' Errors show a generic message and are not published.
            Dim anchorPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim xPos As Integer = anchorPoint.X + Me.ParentForm.Width / 2 - 150
            Dim yPos As Integer = anchorPoint.Y + Me.ParentForm.Height / 2 - 150
            Dim theLocation As New Point(xPos, yPos)

            theMessage = New frmMessage
            theMessage.BannerText = "Attachments"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
            theMessage.Location = theLocation
            Me.Cursor = Cursors.Default
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens a document from its name label. The label's Name is the stored path, and a path
    ''' containing ".tnl", ".exe" or ".dll" anywhere, in any case, is refused with a message.
    ''' Otherwise the preview shows a logo, the record's description is loaded, and the file is
    ''' opened.
    ''' </summary>
    Private Sub docLabel_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Cursor = Cursors.WaitCursor

        Try
            If Me.picDetailer.Image Is Nothing Then
            Else
                Me.picDetailer.Image.Dispose()
                Me.picDetailer.Image = Nothing
            End If
            Dim path As String = CType(sender, Label).Name
            If path.ToLower.Contains(".tnl".ToLower) Or path.ToLower.Contains(".exe".ToLower) Or path.ToLower.Contains(".dll".ToLower) Then
                Dim anchorPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
                Dim xPos As Integer = anchorPoint.X + Me.ParentForm.Width / 2 - 150
                Dim yPos As Integer = anchorPoint.Y + Me.ParentForm.Height / 2 - 150
                Dim theLocation As New Point(xPos, yPos)
                theMessage = New frmMessage
                theMessage.BannerText = "Attachments"
                theMessage.theMessage = "This application can't open the file!"
                theMessage.ShowDialog()
                theMessage.Location = theLocation
            Else
                ' The logo is matched by substring, tested in this order, unlike the exact
                ' extension match in LoadAttachments. So "a.docx" gets the DOC logo here, and
                ' "x.doc.pdf" matches ".DOC" before ".PDF".
                If path.ToUpper.Contains(".DOC") Then
                    Me.picDetailer.ImageLocation = My.Application.Info.DirectoryPath & "\Images\word-logo.jpg"
                ElseIf path.ToUpper.Contains(".XLS") Then
                    Me.picDetailer.ImageLocation = My.Application.Info.DirectoryPath & "\Images\excel-logo.jpg"
                ElseIf path.ToUpper.Contains(".PPT") Then
                    Me.picDetailer.ImageLocation = My.Application.Info.DirectoryPath & "\Images\powerpoint-logo.jpg"
                ElseIf path.ToUpper.Contains(".MDB") Then
                    Me.picDetailer.ImageLocation = My.Application.Info.DirectoryPath & "\Images\access-logo.jpg"
                ElseIf path.ToUpper.Contains(".PDF") Then
                    Me.picDetailer.ImageLocation = My.Application.Info.DirectoryPath & "\Images\pdf-logo.jpg"
                Else
                    Me.picDetailer.ImageLocation = My.Application.Info.DirectoryPath & "\Images\unknown-logo.jpg"
                End If

                Me.picDetailer.Name = path
                ' Makes the document current, so Update Description writes against its record.
                m_attachPath = path
                Me.picDetailer.SizeMode = PictureBoxSizeMode.Zoom
                Me.picDetailer.Image = LoadImage(Me.picDetailer.ImageLocation)

                Dim p As PhotoOperation = PhotoOperation.getPhotoByPath(AssessmentID, path)
                Dim sDesc As String = ""

                sDesc = p.Description
                d_path = p.Path
                Me.txtDesc.Text = sDesc
                ' Process.Start with a document path opens the file in its associated program. It
                ' runs only after the preview and description are updated, so a failure to open
                ' leaves those in place and goes to the handler below.
                Process.Start(path)
            End If

        Catch ex As Exception
            ' This handler both publishes the error through ErrorWriter and shows the generic
            ' message.
            Dim nvcAddInfo As New NameValueCollection
            nvcAddInfo.Add("Form Name", Me.Name)
            nvcAddInfo.Add("Date / Time", Now)
            nvcAddInfo.Add("Stack Trace", ex.StackTrace)
            nvcAddInfo.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, nvcAddInfo)
            Dim anchorPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim xPos As Integer = anchorPoint.X + Me.ParentForm.Width / 2 - 150
            Dim yPos As Integer = anchorPoint.Y + Me.ParentForm.Height / 2 - 150
            Dim theLocation As New Point(xPos, yPos)

            theMessage = New frmMessage
            theMessage.BannerText = "Attachments"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
            theMessage.Location = theLocation
            Me.Cursor = Cursors.Default
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Deletes a picture after confirmation. The Delete button's Name is the stored path. When that
    ''' file exists, the preview and the panel are cleared, the record is deleted, and then the file
    ''' is deleted, after which the panel is rebuilt.
    ''' </summary>
    Private Sub picButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        'Ask the user if they are sure they want to delete the file and return a boolean

        'Delete uploaded files from Database and the folder SDEAttachments
        Dim theResult As Boolean
        Dim anchorPoint As Point = Me.PointToScreen(New Point(0, 0))
        Dim xPos As Integer = anchorPoint.X + Me.Width / 2 - 150
        Dim yPos As Integer = anchorPoint.Y + Me.Height / 2 - 150
        Dim theLocation As New Point(xPos, yPos)

        confirmForm = New frmConfirm
        confirmForm.BannerText = "Attachments"
        confirmForm.theMessage = ""
        confirmForm.theQuestion = "Are you sure you want to delete this image?"
        confirmForm.bt1Text = "Yes"
        confirmForm.bt2Text = "No"

        confirmForm.ShowDialog()
        confirmForm.Location = theLocation
        theResult = confirmForm.theResult
        confirmForm.Close()
        confirmForm.Dispose()
        If theResult Then
            Me.Cursor = Cursors.WaitCursor

            Dim sRealFileName As String = CType(sender, Infragistics.Win.Misc.UltraButton).Name

            Try

                ' Both the record and the file are removed only when the file is still on disk, so
                ' a record whose file is already gone is not deleted here.
                If System.IO.File.Exists(sRealFileName) = True Then

                    '' Also remove from the canvas
                    Me.picDetailer.Image = Nothing
                    Me.picTHMPanel.Controls.Clear()
                    Me.picDetailer.ImageLocation = ""

                    Me.txtDesc.Text = ""
                    ' The layout is reset so the rebuilt row starts at the left edge.
                    Me.location1 = 0

                    ' The record is deleted before the file. A failed file delete is ignored by
                    ' the inner Try, and the record stays deleted.
                    PhotoOperationDB.delPhoto(AssessmentID, sRealFileName)
                    Dim nFileName As New System.IO.FileInfo(sRealFileName)
                    Try
                        nFileName.Delete()
                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception
            End Try
        End If

        'Refresh the thumbnail to have the latest images
        LoadAttachments()
        ' The cursor is restored after the panel is rebuilt.
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Deletes a document after confirmation, using the stored path in the button's Name. Unlike
    ''' picButton_Click, the panel is rebuilt inside the confirmed branch, before the file is
    ''' deleted, and a failure in any step is caught by the outer Try and ignored.
    ''' </summary>
    Private Sub docButton_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim theResult As Boolean
        Dim anchorPoint As Point = Me.PointToScreen(New Point(0, 0))
        Dim xPos As Integer = anchorPoint.X + Me.Width / 2 - 150
        Dim yPos As Integer = anchorPoint.Y + Me.Height / 2 - 150
        Dim theLocation As New Point(xPos, yPos)

        confirmForm = New frmConfirm
        confirmForm.BannerText = "Attachments"
        confirmForm.theMessage = ""
        confirmForm.theQuestion = "Are you sure you want to delete this document?"
        confirmForm.bt1Text = "Yes"
        confirmForm.bt2Text = "No"

        confirmForm.ShowDialog()
        confirmForm.Location = theLocation
        theResult = confirmForm.theResult
        confirmForm.Close()
        confirmForm.Dispose()
        If theResult Then
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim sRealFileName As String = CType(sender, Infragistics.Win.Misc.UltraButton).Name

                If System.IO.File.Exists(sRealFileName) = True Then

                    PhotoOperationDB.delPhoto(AssessmentID, sRealFileName)
                    Me.picTHMPanel.Controls.Clear()
                    Me.picDetailer.ImageLocation = ""
                    Me.txtDesc.Text = ""
                    Me.location1 = 0
                    ' The record is already gone, so the rebuilt panel no longer lists the
                    ' document, even though the file is deleted only afterwards.
                    LoadAttachments()

                    Dim nFileName As New System.IO.FileInfo(sRealFileName)
                    nFileName.Delete()

                End If
            Catch ex As Exception
            End Try
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes txtDesc against whatever m_attachPath holds: the last tile clicked, the default
    ''' picture found at load, or the file last uploaded.
    ''' </summary>
    Private Sub btnUpdateDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateDesc.Click

        Me.Cursor = Cursors.WaitCursor

        PhotoOperationDB.updPhoto(Me.txtDesc.Text, AssessmentID, m_attachPath)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds one picture tile for the path s, using the same column layout as LoadAttachments. It
    ''' also clears the preview and the description and advances location1 by 128.
    ''' </summary>
    Private Sub LoadinPanel(ByVal s As String)

        Me.Cursor = Cursors.WaitCursor

        'Reload the thumbnail images
        Try
            Dim sFileName As String = s
            Dim nLength As Integer = sFileName.Length
            Dim nLast As Integer = sFileName.LastIndexOf("\")

            sFileName = sFileName.Substring(nLast + 1, nLength - (nLast + 1))

            Dim pictureBox1 As New PictureBox
            pictureBox1.ImageLocation = s
            pictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            ' PictureBox.Load reads ImageLocation synchronously, so a missing or unreadable file
            ' raises an error into the Catch here.
            pictureBox1.Load()
            pictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
            pictureBox1.AutoSize = False
            pictureBox1.Location = New Point(10 + location1, 5)
            pictureBox1.Width = 128
            pictureBox1.Height = 128
            AddHandler pictureBox1.Click, AddressOf picPhoto_Click
            picTHMPanel.Controls.Add(pictureBox1)

            Dim lbName As New Label

            lbName.Text = sFileName
            lbName.Location = New Point(10 + location1, 20 + pictureBox1.Height)
            picTHMPanel.Controls.Add(lbName)

            Dim btnDelPic As New Infragistics.Win.Misc.UltraButton
            btnDelPic.Text = "Delete"
            btnDelPic.Name = s
            btnDelPic.Location = New Point(10 + location1, 20 + lbName.Height + pictureBox1.Height)
            AddHandler btnDelPic.Click, AddressOf picButton_Click
            picTHMPanel.Controls.Add(btnDelPic)

            ' Remove the previous image from the main canvas
            Me.picDetailer.ImageLocation = ""
            Me.txtDesc.Text = ""

            Dim rbDefault As New CheckBox
            rbDefault.Text = "Set as Default"
            rbDefault.Name = "cbDefault"
            rbDefault.Location = New Point(10 + location1, 20 + lbName.Height + pictureBox1.Height + btnDelPic.Height)
            AddHandler rbDefault.CheckedChanged, AddressOf defaultImage_CheckChanged
            picTHMPanel.Controls.Add(rbDefault)
            ' The next tile starts one 128-pixel column to the right.
            location1 = location1 + pictureBox1.Width

        Catch ex As Exception
            Dim anchorPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
            Dim xPos As Integer = anchorPoint.X + Me.ParentForm.Width / 2 - 150
            Dim yPos As Integer = anchorPoint.Y + Me.ParentForm.Height / 2 - 150
            Dim theLocation As New Point(xPos, yPos)

            theMessage = New frmMessage
            theMessage.BannerText = "Attachments"
            theMessage.theMessage = "There was an error, please try again."
            theMessage.ShowDialog()
            theMessage.Location = theLocation
            Me.Cursor = Cursors.Default
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Makes a picture the default when its checkbox becomes checked; unchecking does nothing. The
    ''' old default is cleared in the database when its label is found, the new one is set, and the
    ''' panel is rebuilt so the checkbox and label roles swap.
    ''' </summary>
    Private Sub defaultImage_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' sender is typed Object, so .checked is resolved late-bound at run time.
        If sender.checked = True Then

            Me.Cursor = Cursors.WaitCursor
            Try


                Dim lbDefault As Label = Nothing

                '' Find the current default label, the search also handles none
                Dim lb() As System.Windows.Forms.Control = Me.Controls.Find("lbDefault&" & DefaultID, True)

                If lb.Length > 0 Then

                    lbDefault = CType(lb(0), Label)
                    ' The checkbox name holds the ID after "&", so "cbDefault&42" yields "42".
                    Dim newDefaultID As String = sender.Name.Split("&")(1)
                    ' The old default is cleared before the new one is set.
                    PhotoOperationDB.removeDefault(DefaultID)
                    PhotoOperationDB.setDefault(newDefaultID)
                    DefaultID = newDefaultID
                Else
                    '' Set the first default

                    Dim newDefaultID As String = sender.Name.Split("&")(1)
                    '' No need to remove because it does not exist

                    PhotoOperationDB.setDefault(newDefaultID)
                    ' DefaultID is updated here too, so a later change in this session finds the
                    ' label created by the rebuild.
                    DefaultID = newDefaultID

                End If

                ' Clearing the panel removes the checkbox that raised this event; the panel is
                ' rebuilt after the Try, also when an error was shown.
                Me.picTHMPanel.Controls.Clear()

            Catch ex As Exception
                Dim anchorPoint As Point = Me.ParentForm.PointToScreen(New Point(0, 0))
                Dim xPos As Integer = anchorPoint.X + Me.ParentForm.Width / 2 - 150
                Dim yPos As Integer = anchorPoint.Y + Me.ParentForm.Height / 2 - 150
                Dim theLocation As New Point(xPos, yPos)

                theMessage = New frmMessage
                theMessage.BannerText = "Attachments"
                theMessage.theMessage = "There was an error, please try again."
                theMessage.ShowDialog()
                theMessage.Location = theLocation
                Me.Cursor = Cursors.Default

            End Try

            Me.Cursor = Cursors.Default

            'Reload the thumbnail images
            LoadAttachments()
        End If
        ' The cursor is reset on both paths, including when the checkbox was unchecked.
        Me.Cursor = Cursors.Default
    End Sub

End Class
