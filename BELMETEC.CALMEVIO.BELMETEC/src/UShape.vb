' Holds one record of lettered length, width and story values (sections A to C, plus a fourth
' length and width), three descriptions and inner dimensions, and passes all persistence work to
' UShapeDB. Every shared method forwards its arguments, including TheType, unchanged to the
' matching UShapeDB call. Reads come back as UShape objects that are copied field by field into
' new instances or moved into a new UShapeCollection. UShapeCollection is a typed list over
' CollectionBase that these methods use for their results.
Imports BELMETEC.CALMEVIO.DB

Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class UShape
#Region "Properties"
    Public Property UShapeID As String

    Public Property SquareFootID As String

    Public Property LengthA As Double

    Public Property LengthB As Double

    Public Property LengthC As Double

    Public Property LengthD As Double

    Public Property WidthA As Double

    Public Property WidthB As Double

    Public Property WidthC As Double

    Public Property WidthD As Double

    Public Property StoriesA As Double

    Public Property StoriesB As Double

    Public Property StoriesC As Double

    Public Property DescriptionA As String

    Public Property DescriptionB As String

    Public Property DescriptionC As String

    Public Property InnerLength As Double

    Public Property InnerWidth As Double

    Public Property InnerStories As Double

#End Region
#Region "Constructors"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copy constructor that copies all nineteen properties one at a time, so a property added
    ''' later must be added here and in the loading constructor below. Passing Nothing throws
    ''' NullReferenceException at the first read.
    ''' </summary>
    Public Sub New(UShape As UShape)

        With UShape

            Me.UShapeID = .UShapeID
            Me.SquareFootID = .SquareFootID
            Me.LengthA = .LengthA
            Me.LengthB = .LengthB
            Me.LengthC = .LengthC
            Me.LengthD = .LengthD
            Me.WidthA = .WidthA
            Me.WidthB = .WidthB
            Me.WidthC = .WidthC
            Me.WidthD = .WidthD
            Me.StoriesA = .StoriesA
            Me.StoriesB = .StoriesB
            Me.StoriesC = .StoriesC
            Me.DescriptionA = .DescriptionA
            Me.DescriptionB = .DescriptionB
            Me.DescriptionC = .DescriptionC
            Me.InnerLength = .InnerLength
            Me.InnerWidth = .InnerWidth
            Me.InnerStories = .InnerStories

        End With

    End Sub

    ''' <summary>
    ''' Loads the record through UShapeDB and copies its fields onto Me. The integer ID is widened
    ''' to the String parameter of UShapeDB.getUShape. If that call returns Nothing, the first read
    ''' inside the With block throws.
    ''' </summary>
    Public Sub New(ByVal UShapeID As Integer, ByVal TheType As String)

        Dim TheUShape As New UShape
        TheUShape = UShapeDB.getUShape(UShapeID, TheType)

        With TheUShape

            Me.UShapeID = .UShapeID
            Me.SquareFootID = .SquareFootID
            Me.LengthA = .LengthA
            Me.LengthB = .LengthB
            Me.LengthC = .LengthC
            Me.LengthD = .LengthD
            Me.WidthA = .WidthA
            Me.WidthB = .WidthB
            Me.WidthC = .WidthC
            Me.WidthD = .WidthD
            Me.StoriesA = .StoriesA
            Me.StoriesB = .StoriesB
            Me.StoriesC = .StoriesC
            Me.DescriptionA = .DescriptionA
            Me.DescriptionB = .DescriptionB
            Me.DescriptionC = .DescriptionC
            Me.InnerLength = .InnerLength
            Me.InnerWidth = .InnerWidth
            Me.InnerStories = .InnerStories

        End With

    End Sub
#End Region
#Region "Methods"

    Public Shared Function getUShape(ByVal UShapeID As String, ByVal TheType As String) As UShape

        ' Wraps the fetched record in the copy constructor, so the caller gets a new UShape object
        ' rather than the instance UShapeDB returned.
        Return New UShape(UShapeDB.getUShape(UShapeID, TheType))

    End Function

    ''' <summary>
    ''' Takes every value as a separate argument, without a UShape instance, and passes them on in
    ''' the same order. Callers must keep the positional order, because several neighbouring
    ''' parameters share the type Double.
    ''' </summary>
    Public Shared Sub updUShape(ByVal UShapeID As String, ByVal LengthA As Double, ByVal LengthB As Double, ByVal LengthC As Double, ByVal LengthD As Double, _
                                ByVal WidthA As Double, ByVal WidthB As Double, ByVal WidthC As Double, ByVal WidthD As Double, ByVal StoriesA As Double, _
                                ByVal StoriesB As Double, ByVal StoriesC As Double, ByVal DescriptionA As String, ByVal DescriptionB As String, _
                                ByVal DescriptionC As String, ByVal InnerLength As Double, ByVal InnerWidth As Double, _
                                ByVal InnerStories As Double, ByVal TheType As String)

        UShapeDB.updUShape(UShapeID, LengthA, LengthB, LengthC, LengthD, WidthA, WidthB, WidthC, WidthD, StoriesA, StoriesB, StoriesC, DescriptionA, DescriptionB, DescriptionC, _
                           InnerLength, InnerWidth, InnerStories, TheType)

    End Sub

    Public Shared Sub delUShape(ByVal UShapeID As String, ByVal TheType As String)

        UShapeDB.delUShape(UShapeID, TheType)

    End Sub

    ''' <summary>
    ''' Rebuilds the result into a new collection. The collection object is new, but its elements
    ''' are the same UShape instances UShapeDB returned, not copies.
    ''' </summary>
    Public Shared Function getAllUShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As UShapeCollection

        Dim DBUShapes As New UShapeCollection

        DBUShapes = UShapeDB.getAllUShapes(SquareFoot, TheType)

        Dim UShapes As New UShapeCollection
        Dim TheUShape As UShape
        For Each TheUShape In DBUShapes

            UShapes.add(TheUShape)

        Next

        Return UShapes

    End Function

    ''' <summary>
    ''' Same re-collection as getAllUShapes, but it reads through UShapeDB.getAllUShapesFromServer.
    ''' </summary>
    Public Shared Function getAllUShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As UShapeCollection

        Dim DBUShapes As New UShapeCollection

        DBUShapes = UShapeDB.getAllUShapesFromServer(SquareFoot, TheType)

        Dim UShapes As New UShapeCollection
        Dim TheUShape As UShape
        For Each TheUShape In DBUShapes

            UShapes.add(TheUShape)

        Next

        Return UShapes

    End Function

#End Region

End Class

Public Class UShapeCollection
    Inherits System.Collections.CollectionBase
    Public Sub New()
    End Sub

    ''' <summary>
    ''' An index outside 0 to Count minus 1 makes the underlying ArrayList throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Function item(ByVal index As Integer) As UShape
        Return CType(InnerList(index), UShape)
    End Function
    ''' <summary>
    ''' Returns the zero-based position of the appended item. For example, the first add returns 0
    ''' and the second returns 1.
    ''' </summary>
    Public Function add(ByVal item As UShape) As Integer
        Return InnerList.Add(item)
    End Function
End Class
