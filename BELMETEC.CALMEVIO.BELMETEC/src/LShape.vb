''' <summary>
''' Holds the measurements of an L-shaped footprint in parts A, B and C, with three lengths and
''' widths but only two story counts and descriptions, and passes every load, update, delete and
''' list call on to LShapeDB together with a TheType string. Loading works by copying a record
''' fetched from LShapeDB field by field into a new instance, either through the copy constructor or
''' through the constructor that takes an ID. The collection methods move the items LShapeDB returns
''' into a fresh LShapeCollection instead of handing out that list directly.
''' </summary>
Public Class LShape

#Region " Instance Variables "


    ''' <summary>
    ''' Key of this shape and key of the square-foot record it belongs to, both held as strings.
    ''' </summary>
    Private m_LShapeID As String
    Private m_SquareFootID As String

    ''' <summary>
    ''' Lengths, widths and stories are Doubles and stay at 0 until set.
    ''' </summary>
    Private m_LengthA As Double
    Private m_LengthB As Double
    Private m_LengthC As Double
    Private m_WidthA As Double
    Private m_WidthB As Double
    Private m_WidthC As Double
    Private m_StoriesA As Double
    Private m_StoriesB As Double
    Private m_DescriptionA As String
    Private m_DescriptionB As String


    Public Property LShapeID() As String
        Get
            Return m_LShapeID
        End Get
        Set(ByVal Value As String)
            m_LShapeID = Value
        End Set
    End Property
    Public Property SquareFootID() As String
        Get
            Return m_SquareFootID
        End Get
        Set(ByVal Value As String)
            m_SquareFootID = Value
        End Set
    End Property
    Public Property LengthA() As Double
        Get
            Return m_LengthA
        End Get
        Set(ByVal Value As Double)
            m_LengthA = Value
        End Set
    End Property
    Public Property LengthB() As Double
        Get
            Return m_LengthB
        End Get
        Set(ByVal Value As Double)
            m_LengthB = Value
        End Set
    End Property
    Public Property LengthC() As Double
        Get
            Return m_LengthC
        End Get
        Set(ByVal Value As Double)
            m_LengthC = Value
        End Set
    End Property
    Public Property WidthA() As Double
        Get
            Return m_WidthA
        End Get
        Set(ByVal Value As Double)
            m_WidthA = Value
        End Set
    End Property
    Public Property WidthB() As Double
        Get
            Return m_WidthB
        End Get
        Set(ByVal Value As Double)
            m_WidthB = Value
        End Set
    End Property
    Public Property WidthC() As Double
        Get
            Return m_WidthC
        End Get
        Set(ByVal Value As Double)
            m_WidthC = Value
        End Set
    End Property
    Public Property StoriesA() As Double
        Get
            Return m_StoriesA
        End Get
        Set(ByVal Value As Double)
            m_StoriesA = Value
        End Set
    End Property
    Public Property StoriesB() As Double
        Get
            Return m_StoriesB
        End Get
        Set(ByVal Value As Double)
            m_StoriesB = Value
        End Set
    End Property
    Public Property DescriptionA() As String
        Get
            Return m_DescriptionA
        End Get
        Set(ByVal Value As String)
            m_DescriptionA = Value
        End Set
    End Property
    Public Property DescriptionB() As String
        Get
            Return m_DescriptionB
        End Get
        Set(ByVal Value As String)
            m_DescriptionB = Value
        End Set
    End Property

#End Region

#Region " Constructors "
    Sub New()
    End Sub

    ''' <summary>
    ''' Copies all twelve fields from the given shape, so later property changes on the source do
    ''' not reach this instance; a Nothing argument throws on the first field read.
    ''' </summary>
    Sub New(ByVal LShape As LShape)
        With LShape
            m_LShapeID = .LShapeID
            m_SquareFootID = .SquareFootID
            m_LengthA = .LengthA
            m_LengthB = .LengthB
            m_LengthC = .LengthC
            m_WidthA = .WidthA
            m_WidthB = .WidthB
            m_WidthC = .WidthC
            m_StoriesA = .StoriesA
            m_StoriesB = .StoriesB
            m_DescriptionA = .DescriptionA
            m_DescriptionB = .DescriptionB
        End With
    End Sub


    ''' <summary>
    ''' Fetches the shape from LShapeDB.getLShape with the given ID and type, then copies its fields
    ''' into this instance.
    ''' </summary>
    Sub New(ByVal LShapeID As Integer, ByVal TheType As String)
        ' The LShape created here is replaced by the LShapeDB result on the next line; only that
        ' result is copied.
        Dim LShape As New LShape
        LShape = LShapeDB.getLShape(LShapeID, TheType)

        With LShape
            Me.m_LShapeID = .LShapeID
            Me.m_SquareFootID = .SquareFootID
            Me.m_LengthA = .LengthA
            Me.m_LengthB = .LengthB
            Me.m_LengthC = .LengthC
            Me.m_WidthA = .WidthA
            Me.m_WidthB = .WidthB
            Me.m_WidthC = .WidthC
            Me.m_StoriesA = .StoriesA
            Me.m_StoriesB = .StoriesB
            Me.m_DescriptionA = .DescriptionA
            Me.m_DescriptionB = .DescriptionB
        End With

    End Sub

#End Region

#Region " Get By Methods "

    ''' <summary>
    ''' Wraps the LShapeDB result in the copy constructor, so the caller receives a separate
    ''' instance from the one LShapeDB built.
    ''' </summary>
    Public Shared Function getLShape(ByVal LShapeID As String, ByVal TheType As String) As LShape

        Dim theLShape As New LShape(LShapeDB.getLShape(LShapeID, TheType))

        Return theLShape

    End Function

#End Region

#Region " Update By Methods "

    ''' <summary>
    ''' Hands every value to LShapeDB.updLShape in the same order it receives them; no checks are
    ''' made here.
    ''' </summary>
    Public Shared Sub updLShape(ByVal LShapeID As String, ByVal LengthA As Double, ByVal LengthB As Double, ByVal LengthC As Double, _
                                    ByVal WidthA As Double, ByVal WidthB As Double, ByVal WidthC As Double, ByVal StoriesA As Double, ByVal StoriesB As Double, _
                                    ByVal DescriptionA As String, ByVal DescriptionB As String, ByVal TheType As String)

        LShapeDB.updLShape(LShapeID, LengthA, LengthB, LengthC, WidthA, WidthB, WidthC, StoriesA, StoriesB, DescriptionA, DescriptionB, TheType)

    End Sub


#End Region

#Region " Delete Methods "

    ''' <summary>
    ''' Deletes by passing the same ID and type to LShapeDB.delLShape.
    ''' </summary>
    Public Shared Sub delLShape(ByVal LShapeID As String, ByVal TheType As String)

        LShapeDB.delLShape(LShapeID, TheType)

    End Sub

#End Region

#Region " Collection Methods "

    ''' <summary>
    ''' Adds each shape from the LShapeDB result to a new collection; the shapes are the same
    ''' objects, only the list is new, and an empty result gives an empty collection.
    ''' </summary>
    Public Shared Function getAllLShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As LShapeCollection

        ' The collection created here is replaced by the LShapeDB result before any use.
        Dim theColl As New LShapeCollection
        Dim theNewColl As New LShapeCollection

        theColl = LShapeDB.getAllLShapes(SquareFoot, TheType)

        For Each LShape As LShape In theColl
            theNewColl.add(LShape)
        Next

        Return theNewColl

    End Function

    ''' <summary>
    ''' Same as getAllLShapes, but the shapes come from LShapeDB.getAllLShapesFromServer.
    ''' </summary>
    Public Shared Function getAllLShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As LShapeCollection

        Dim theColl As New LShapeCollection
        Dim theNewColl As New LShapeCollection

        theColl = LShapeDB.getAllLShapesFromServer(SquareFoot, TheType)

        For Each LShape As LShape In theColl
            theNewColl.add(LShape)
        Next

        Return theNewColl

    End Function

#End Region



End Class
