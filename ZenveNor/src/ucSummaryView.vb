' A user control that shows one assessment's summary. Callers set the public fields first; on load
' outside the designer it blanks every box and the picture, then calls LoadData to fill them in
' and show the assessment's default photo or a fallback image.
Imports BELMETEC.CALMEVIO.BELMETEC

Public Class ucSummaryView

    Public AssessmentID As String
    Public OwnerName As String
    Public Address As String
    Public City As String
    Public State As String
    Public DamageDate As String
    Public InspectionDate As String
    Public PercentDamaged As String

    Private Sub ucSummaryView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.DesignMode Then
            ClearControls()
            LoadData()
        End If
    End Sub

    Private Sub ClearControls()
        Me.tbAddress.Text = ""
        Me.tbCity.Text = ""
        Me.tbDamageDate.Text = ""
        Me.tbDamageDate.Text = ""
        Me.tbInspectionDate.Text = ""
        Me.tbOwnersName.Text = ""
        Me.tbPercentDamaged.Text = ""
        Me.tbState.Text = ""
        Me.pbMain.Image = Nothing
    End Sub

    Public Sub LoadData()
        Dim attachments As New BELMETEC.CALMEVIO.BELMETEC.PhotoOperationCollection
        Dim oAttach As New BELMETEC.CALMEVIO.BELMETEC.PhotoOperation
        ' The fetched collection replaces the new one. If several attachments are DisplayDefault,
        ' the last one in the loop wins.
        attachments = PhotoOperation.getAttachments(Me.AssessmentID)
        For Each attachment As PhotoOperation In attachments
            If attachment.DisplayDefault Then
                oAttach = attachment
            End If
        Next

        Me.pbMain.SizeMode = PictureBoxSizeMode.Zoom

        ' If no attachment is DisplayDefault, oAttach stays the freshly constructed
        ' PhotoOperation, so its Path decides which branch runs.
        If attachments.Count > 0 And oAttach.Path IsNot Nothing Then
            ' The same image is not asked for again: a second load while one is running throws.
            If Me.pbMain.ImageLocation <> oAttach.Path Then Me.pbMain.Image = ucPhotoManager.LoadImage(oAttach.Path)
        Else
            ' The fallback is shown by path through ImageLocation rather than by loading the
            ' image.
            If Me.pbMain.ImageLocation <> "Images/ImageNotAvailable.jpg" Then Me.pbMain.ImageLocation = "Images/ImageNotAvailable.jpg"
        End If

        Me.tbAddress.Text = Address
        Me.tbCity.Text = City
        Me.tbDamageDate.Text = DamageDate
        Me.tbInspectionDate.Text = InspectionDate

        ' In VB, a field left as Nothing also equals "", so it gets the placeholder too.
        If (OwnerName = "") Then
            Me.tbOwnersName.Text = "No Name Available"
        Else
            Me.tbOwnersName.Text = OwnerName
        End If
        Me.tbPercentDamaged.Text = PercentDamaged
        Me.tbState.Text = State
        Me.tbDamageDate.Text = DamageDate

    End Sub

End Class
