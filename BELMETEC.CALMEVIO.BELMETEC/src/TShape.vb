''' <summary>
''' Holds one record of measurements (its own TShapeID, the SquareFootID it is filed under, lengths
''' A to D, widths A to D, stories A to C and descriptions A to C) and passes reads, updates,
''' deletes and listings through to TShapeDB. Each of those calls also takes a TheType string, which
''' is handed to TShapeDB unchanged next to the ID. A loaded record is built by TShapeDB and then
''' copied field by field into a new TShape. The list methods copy TShapeDB's collection into a
''' fresh TShapeCollection.
''' </summary>
Public Class TShape

#Region "Public Properties"
    ''' <summary>
    ''' The two IDs are kept as Strings while every measurement is a Double, so the Integer
    ''' constructor converts its ID with CStr before the lookup, for example 42 becomes "42".
    ''' </summary>
    Private m_TShapeID As String
    Public Property TShapeID() As String
        Get
            Return m_TShapeID
        End Get
        Set(ByVal value As String)
            m_TShapeID = value
        End Set
    End Property
    ''' <summary>
    ''' The constructors fill SquareFootID, but updTShape does not send it, so an update carries no
    ''' new value for it.
    ''' </summary>
    Private m_SquareFootID As String
    Public Property SquareFootID() As String
        Get
            Return m_SquareFootID
        End Get
        Set(ByVal value As String)
            m_SquareFootID = value
        End Set
    End Property
    ''' <summary>
    ''' No setter validates anything: zero, negative or fractional values are stored exactly as
    ''' given, and so are Nothing descriptions.
    ''' </summary>
    Private m_LengthA As Double
    Public Property LengthA() As Double
        Get
            Return m_LengthA
        End Get
        Set(ByVal value As Double)
            m_LengthA = value
        End Set
    End Property
    Private m_LengthB As Double
    Public Property LengthB() As Double
        Get
            Return m_LengthB
        End Get
        Set(ByVal value As Double)
            m_LengthB = value
        End Set
    End Property
    Private m_LengthC As Double
    Public Property LengthC() As Double
        Get
            Return m_LengthC
        End Get
        Set(ByVal value As Double)
            m_LengthC = value
        End Set
    End Property
    Private m_LengthD As Double
    Public Property LengthD() As Double
        Get
            Return m_LengthD
        End Get
        Set(ByVal value As Double)
            m_LengthD = value
        End Set
    End Property
    Private m_WidthA As Double
    Public Property WidthA() As Double
        Get
            Return m_WidthA
        End Get
        Set(ByVal value As Double)
            m_WidthA = value
        End Set
    End Property
    Private m_WidthB As Double
    Public Property WidthB() As Double
        Get
            Return m_WidthB
        End Get
        Set(ByVal value As Double)
            m_WidthB = value
        End Set
    End Property
    Private m_WidthC As Double
    Public Property WidthC() As Double
        Get
            Return m_WidthC
        End Get
        Set(ByVal value As Double)
            m_WidthC = value
        End Set
    End Property
    Private m_WidthD As Double
    Public Property WidthD() As Double
        Get
            Return m_WidthD
        End Get
        Set(ByVal value As Double)
            m_WidthD = value
        End Set
    End Property
    Private m_StoriesA As Double
    Public Property StoriesA() As Double
        Get
            Return m_StoriesA
        End Get
        Set(ByVal value As Double)
            m_StoriesA = value
        End Set
    End Property
    Private m_StoriesB As Double
    Public Property StoriesB() As Double
        Get
            Return m_StoriesB
        End Get
        Set(ByVal value As Double)
            m_StoriesB = value
        End Set
    End Property
    Private m_StoriesC As Double
    Public Property StoriesC() As Double
        Get
            Return m_StoriesC
        End Get
        Set(ByVal value As Double)
            m_StoriesC = value
        End Set
    End Property
    Private m_DescriptionA As String
    Public Property DescriptionA() As String
        Get
            Return m_DescriptionA
        End Get
        Set(ByVal value As String)
            m_DescriptionA = value
        End Set
    End Property
    Private m_DescriptionB As String
    Public Property DescriptionB() As String
        Get
            Return m_DescriptionB
        End Get
        Set(ByVal value As String)
            m_DescriptionB = value
        End Set
    End Property
    Private m_DescriptionC As String
    Public Property DescriptionC() As String
        Get
            Return m_DescriptionC
        End Get
        Set(ByVal value As String)
            m_DescriptionC = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Leaves every String field as Nothing and every Double as 0 until the properties are set.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copy constructor that copies all sixteen fields into a separate instance; passing Nothing
    ''' throws a NullReferenceException on the first member access inside the With.
    ''' </summary>
    Public Sub New(ByVal TShape As TShape)
        With TShape
            m_TShapeID = .TShapeID
            m_SquareFootID = .SquareFootID
            m_LengthA = .LengthA
            m_LengthB = .LengthB
            m_LengthC = .LengthC
            m_LengthD = .LengthD
            m_WidthA = .WidthA
            m_WidthB = .WidthB
            m_WidthC = .WidthC
            m_WidthD = .WidthD
            m_StoriesA = .StoriesA
            m_StoriesB = .StoriesB
            m_StoriesC = .StoriesC
            m_DescriptionA = .DescriptionA
            m_DescriptionB = .DescriptionB
            m_DescriptionC = .DescriptionC
        End With
    End Sub
    ''' <summary>
    ''' Loads a record by numeric ID and TheType from TShapeDB, then copies every field of the
    ''' result into this instance.
    ''' </summary>
    Public Sub New(ByVal TShapeID As Integer, ByVal TheType As String)
        Dim TShape As New TShape
        ' The blank TShape from the line above is replaced by whatever TShapeDB returns, and this
        ' object then takes copies of that result's fields rather than becoming it.
        TShape = TShapeDB.getTShape(CStr(TShapeID), TheType)
        With TShape
            m_SquareFootID = .SquareFootID
            m_TShapeID = .TShapeID
            m_LengthA = .LengthA
            m_LengthB = .LengthB
            m_LengthC = .LengthC
            m_LengthD = .LengthD
            m_WidthA = .WidthA
            m_WidthB = .WidthB
            m_WidthC = .WidthC
            m_WidthD = .WidthD
            m_StoriesA = .StoriesA
            m_StoriesB = .StoriesB
            m_StoriesC = .StoriesC
            m_DescriptionA = .DescriptionA
            m_DescriptionB = .DescriptionB
            m_DescriptionC = .DescriptionC
        End With
    End Sub
    ''' <summary>
    ''' Returns a copy made by the copy constructor, so changes to the result do not touch the
    ''' instance TShapeDB built.
    ''' </summary>
    Public Shared Function getTShape(ByVal TShapeID As String, ByVal TheType As String) As TShape
        Return New TShape(TShapeDB.getTShape(TShapeID, TheType))
    End Function
    ''' <summary>
    ''' Pass-through update that takes each value as a separate argument rather than as a TShape;
    ''' TShapeID and TheType select the row for TShapeDB.
    ''' </summary>
    Public Shared Sub updTShape(ByVal TShapeID As String, ByVal LengthA As Double, ByVal LengthB As Double, ByVal LengthC As Double, ByVal LengthD As Double, ByVal WidthA As Double, ByVal WidthB As Double, ByVal WidthC As Double, ByVal WidthD As Double, ByVal StoriesA As Double, ByVal StoriesB As Double, ByVal StoriesC As Double, ByVal DescriptionA As String, ByVal DescriptionB As String, ByVal DescriptionC As String, ByVal TheType As String)
        TShapeDB.updTShape(TShapeID, LengthA, LengthB, LengthC, LengthD, WidthA, WidthB, WidthC, WidthD, StoriesA, StoriesB, StoriesC, DescriptionA, DescriptionB, DescriptionC, TheType)
    End Sub
    ''' <summary>
    ''' Pass-through delete keyed by the same TShapeID and TheType pair used for reads.
    ''' </summary>
    Public Shared Sub delTShape(ByVal TShapeID As String, ByVal TheType As String)
        TShapeDB.delTShape(TShapeID, TheType)
    End Sub
    ''' <summary>
    ''' Lists the records for a SquareFoot and TheType, then re-adds each one to a new
    ''' TShapeCollection.
    ''' </summary>
    Public Shared Function getAllTShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As TShapeCollection
        Dim allTShapes As New TShapeCollection
        allTShapes = TShapeDB.getAllTShapes(SquareFoot, TheType)
        ' Only the container is new: the loop adds the same TShape objects, so a change made
        ' through the returned collection shows in those objects too.
        Dim theNewCollection As New TShapeCollection
        For Each aTShape As TShape In allTShapes
            theNewCollection.add(aTShape)
        Next
        Return theNewCollection
    End Function
    ''' <summary>
    ''' Same as getAllTShapes except that the list comes from TShapeDB.getAllTShapesFromServer.
    ''' </summary>
    Public Shared Function getAllTShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As TShapeCollection
        Dim allTShapes As New TShapeCollection
        allTShapes = TShapeDB.getAllTShapesFromServer(SquareFoot, TheType)
        Dim theNewCollection As New TShapeCollection
        For Each aTShape As TShape In allTShapes
            theNewCollection.add(aTShape)
        Next
        Return theNewCollection
    End Function
End Class
