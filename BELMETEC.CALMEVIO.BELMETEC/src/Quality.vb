''' <summary>
''' Holds one quality entry (ID, text and a Show flag) and gives shared access to stored qualities
''' by wrapping QualityDB results. The ID constructor and getQuality load a record through
''' QualityDB.getQuality and copy it field by field. getQualities moves the ArrayList from
''' QualityDB.getAllQualities into a typed QualityCollection. QualityDB fills only QualityID and
''' Quality, so Show on loaded objects stays False unless a caller sets it.
''' </summary>
Public Class Quality

#Region " Class Member Declarations "
    Private m_QualityID As Integer
    Private m_Quality As String
    Private m_Show As Boolean

#End Region
#Region " Class Properties "

    Public Property QualityID() As Integer
        Get
            QualityID = m_QualityID
        End Get
        Set(ByVal Value As Integer)
            m_QualityID = Value
        End Set
    End Property

    Public Property Quality() As String
        Get
            Quality = m_Quality
        End Get
        Set(ByVal Value As String)
            m_Quality = Value
        End Set
    End Property

    Public Property Show() As Boolean
        Get
            Return m_Show
        End Get
        Set(ByVal Value As Boolean)
            m_Show = Value
        End Set
    End Property


#End Region
#Region " Class Methods "
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copy constructor; it reads three fields from the argument, so passing Nothing throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub New(ByVal Quality As Quality)

        With Quality
            Me.m_QualityID = .QualityID
            Me.m_Quality = .Quality
            Me.m_Show = .Show

        End With

    End Sub
    ''' <summary>
    ''' If no record matches, QualityDB.getQuality returns an empty Quality, so this instance ends
    ''' up with QualityID 0 and Quality Nothing.
    ''' </summary>
    Public Sub New(ByVal QualityID As Integer)

        Dim tempQuality As New Quality
        tempQuality = QualityDB.getQuality(QualityID)

        With tempQuality
            Me.m_QualityID = .QualityID
            Me.m_Quality = .Quality
            Me.m_Show = .Show

        End With

    End Sub
    Public Shared Function getQuality(ByVal QualityID As Integer) As Quality

        Return New Quality(QualityDB.getQuality(QualityID))


    End Function
    Public Shared Function getQualities() As QualityCollection
        Dim otemp As New System.Collections.ArrayList
        Dim row As Quality

        otemp = QualityDB.getAllQualities
        Dim orow As QualityCollection = New QualityCollection()
        ' Declaring row As Quality casts each ArrayList element; order is kept, so index i in the
        ' collection is the i-th row read.
        For Each row In otemp
            orow.add(row)
        Next row
        Return orow
    End Function

#End Region


End Class
#Region " Property Collection Class Declaration "
''' <summary>
''' Typed list over CollectionBase: item casts the stored element back to Quality, and add returns
''' the new element's zero-based index from ArrayList.Add.
''' </summary>
Public Class QualityCollection
    Inherits System.Collections.CollectionBase

    Public Function item(ByVal index As Integer) As Quality
        Return CType(InnerList.Item(index), Quality)
    End Function

    Public Function add(ByVal item As Quality) As Integer
        Return InnerList.Add(item)
    End Function

End Class
#End Region
