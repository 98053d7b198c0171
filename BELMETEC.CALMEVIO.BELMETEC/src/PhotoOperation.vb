''' <summary>
''' Carries one attachment's fields (ID, owning assessment, description, path and two flags) and
''' forwards all reads and inserts to PhotoOperationDB. Lookups that return a single record are
''' wrapped in a fresh copy through the copy constructor. getAttachments moves the ArrayList that
''' the data layer returns into a PhotoOperationCollection.
''' </summary>
Public Class PhotoOperation


    'Private Members For Class Attributes
    Private m_AttachmentID As String
    Private m_AssessmentID As String
    Private m_Description As String
    Private m_Path As String
    Private m_Type As Boolean
    Private m_DisplayDefault As Boolean

    'public Properties

    Public Property AttachmentID() As String
        Get
            Return m_AttachmentID
        End Get
        Set(ByVal Value As String)
            m_AttachmentID = Value
        End Set
    End Property

    Public Property AssessmentID() As String
        Get
            Return m_AssessmentID
        End Get
        Set(ByVal Value As String)
            m_AssessmentID = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return m_Path
        End Get
        Set(ByVal Value As String)
            m_Path = Value
        End Set
    End Property

    Public Property Type() As Boolean
        Get
            Return m_Type
        End Get
        Set(ByVal Value As Boolean)
            m_Type = Value
        End Set
    End Property

    Public Property DisplayDefault() As Boolean
        Get
            Return m_DisplayDefault
        End Get
        Set(ByVal Value As Boolean)
            m_DisplayDefault = Value
        End Set
    End Property


    'Constructors
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies the record field by field; a Nothing argument throws NullReferenceException, which
    ''' the single-record getters below pass on if their lookup yields Nothing.
    ''' </summary>
    Public Sub New(ByVal PhotoOperation As PhotoOperation)
        With PhotoOperation
            m_AttachmentID = .AttachmentID
            m_AssessmentID = .AssessmentID
            m_Type = .Type
            m_Path = .Path
            m_Description = .Description
            m_DisplayDefault = .DisplayDefault
        End With

    End Sub

    'public Shared  Methods
    'get
    Public Shared Function getAttachments(ByVal AssessmentID As String) As PhotoOperationCollection
        Dim attachmentsArray As New ArrayList
        ' If this lookup returns Nothing, the For Each below throws NullReferenceException rather
        ' than returning an empty collection.
        attachmentsArray = PhotoOperationDB.getAllAttachmentsForAssessment(AssessmentID)

        Dim theCollection As New PhotoOperationCollection
        Dim thePhoto As PhotoOperation
        ' The typed loop variable casts each ArrayList element to PhotoOperation, so an element of
        ' another type throws InvalidCastException; items are added in list order, and an empty
        ' list gives an empty collection.
        For Each thePhoto In attachmentsArray
            theCollection.add(thePhoto)
        Next
        Return theCollection
    End Function

    Public Shared Sub addPhoto(ByVal newID As String, ByVal Description As String, ByVal AssessmentID As String, ByVal Type As Boolean, ByVal Path As String, Optional ByVal DisplayDefault As Boolean = False)
        ' Passes every argument through unchanged; the caller supplies the new attachment ID, and
        ' DisplayDefault is False when omitted.
        PhotoOperationDB.addPhoto(newID, Description, AssessmentID, Type, Path, DisplayDefault)
    End Sub

    Public Shared Function getPhotoByAssessmentID(ByVal AssessmentID As String) As PhotoOperation
        ' Returns a new copy of the record the data layer finds for the assessment, not the object
        ' it returned.
        Return New PhotoOperation(PhotoOperationDB.getPhotoByAssessmentID(AssessmentID))
    End Function

    Public Shared Function getPhotoByPath(ByVal AssessmentID As String, ByVal Path As String) As PhotoOperation
        ' Looks up by both the assessment and the path, then returns a new copy of the matching
        ' record.
        Return New PhotoOperation(PhotoOperationDB.getPhotoByPath(AssessmentID, Path))
    End Function

End Class
