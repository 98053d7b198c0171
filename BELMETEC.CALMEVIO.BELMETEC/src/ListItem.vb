''' <summary>
''' Pairs an ID with a display name for a drop-down list entry.
''' </summary>
Public Class ListItem
    'This was used to make the drop-down-lists object-oriented

#Region " Constructors "

    Private mID As String
    Private mName As String

    ''' <summary>
    ''' The Integer ID is stored as its decimal text, so 7 becomes "7".
    ''' </summary>
    Sub New(ByVal ID As Integer, ByVal Name As String)
        Me.mID = ID
        Me.mName = Name
    End Sub

    Sub New()

    End Sub

#End Region

#Region " Instance Variables "

    Public Property ID() As String
        Get
            Return mID
        End Get
        Set(ByVal Value As String)
            mID = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' A ComboBox with no DisplayMember shows the result of ToString, so the entry displays its
    ''' Name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mName
    End Function

End Class 'This class is used for the ComboBoxes. Everything is done through databinding, and value/displayMember
