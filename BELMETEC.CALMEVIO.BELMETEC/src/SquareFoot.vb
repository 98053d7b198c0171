''' <summary>
''' Holds a square-footage record (ID, total, property ID and assessment ID, all stored as strings)
''' together with five shape collections, and routes its loads and saves to SquareFootDB and the
''' per-shape DB classes. The save methods write the SquareFoot row before any shapes, then walk the
''' collections in the order square, L, T, U and no-shape. The methods that take a type string pass
''' the same string to every call. The read methods return whatever SquareFootDB builds, and
''' SquareFootCollection is a typed list over CollectionBase.
''' </summary>
Public Class SquareFoot
    Private m_SquareFootID As String
    Private m_TotalSquareFoot As String
    Private m_PropertyID As String
    Private m_AssessmentID As String
    ''' <summary>
    ''' Each shape kind has its own typed collection, and the save methods walk them separately; a
    ''' caller adding shapes must put each one in the collection of its kind.
    ''' </summary>
    Private m_SquareShapes As SquareShapeCollection
    Private m_LShapes As LShapeCollection
    Private m_TShapes As TShapeCollection
    Private m_UShapes As UShapeCollection
    Private m_NoShapes As NoShapeCollection


    Public Property SquareFootID() As String
        Get
            Return m_SquareFootID
        End Get
        Set(ByVal Value As String)
            m_SquareFootID = Value
        End Set
    End Property
    Public Property TotalSquareFoot() As String
        Get
            Return m_TotalSquareFoot
        End Get
        Set(ByVal Value As String)
            m_TotalSquareFoot = Value
        End Set
    End Property
    Public Property PropertyID() As String
        Get
            Return m_PropertyID
        End Get
        Set(ByVal Value As String)
            m_PropertyID = Value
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
    Public Property SquareShapes() As SquareShapeCollection
        Get
            Return m_SquareShapes
        End Get
        Set(ByVal Value As SquareShapeCollection)
            m_SquareShapes = Value
        End Set
    End Property
    Public Property LShapes() As LShapeCollection
        Get
            Return m_LShapes
        End Get
        Set(ByVal Value As LShapeCollection)
            m_LShapes = Value
        End Set
    End Property
    Public Property TShapes() As TShapeCollection
        Get
            Return m_TShapes
        End Get
        Set(ByVal Value As TShapeCollection)
            m_TShapes = Value
        End Set
    End Property
    Public Property UShapes() As UShapeCollection
        Get
            Return m_UShapes
        End Get
        Set(ByVal Value As UShapeCollection)
            m_UShapes = Value
        End Set
    End Property
    Public Property NoShapes() As NoShapeCollection
        Get
            Return m_NoShapes
        End Get
        Set(ByVal Value As NoShapeCollection)
            m_NoShapes = Value
        End Set
    End Property

    ''' <summary>
    ''' All five collections are created here so the save loops can run over a new object with no
    ''' shapes; setting one of them to Nothing would make the matching For Each throw a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub New()
        m_SquareShapes = New SquareShapeCollection()
        m_LShapes = New LShapeCollection()
        m_TShapes = New TShapeCollection()
        m_UShapes = New UShapeCollection()
        m_NoShapes = New NoShapeCollection()

    End Sub

    'Square Foot
    Public Shared Sub AddSquareFoot(ByVal item As SquareFoot, ByVal TheType As String)
        SquareFootDB.AddSquareFoot(item, TheType)
    End Sub

    Public Shared Function getSquareFoot(ByVal SquareFootID As String, ByVal TheType As String) As SquareFoot
        Return SquareFootDB.getSquareFoot(SquareFootID, TheType)
    End Function

    Public Shared Sub delSquareFoot(ByVal SquareFootID As String, ByVal TheType As String)
        SquareFootDB.delSquareFoot(SquareFootID, TheType)
    End Sub

    'Square Foot Import
    Public Shared Sub AddImportSquareFoot(ByVal item As SquareFoot, ByVal TheType As String)
        'Save Square Foot
        SquareFootDB.AddSquareFoot(item, TheType)

        ' The import path saves the SquareFoot row and only its square shapes; any L, T, U or
        ' no-shape items on the object are not written by this method.
        Dim sItem As SquareShape
        For Each sItem In item.SquareShapes
            SquareShapeDB.addSquareShape(sItem, TheType)
        Next

    End Sub

    'Square Foot For Property
    Public Shared Sub AddSquareFootForProperty(ByVal Item As SquareFoot, ByVal PropertyID As String, ByVal TheType As String)
        'Save Square Foot
        SquareFootDB.AddSquareFoot(Item, TheType)

        ' The PropertyID argument is not passed to any call here; each save takes only the object
        ' and TheType, so the IDs that link the rows must already be set on the objects.
        Dim sItem As SquareShape
        For Each sItem In Item.SquareShapes
            SquareShapeDB.addSquareShape(sItem, TheType)
        Next

        'Save LShapes
        Dim lItem As LShape
        For Each lItem In Item.LShapes
            LShapeDB.addLShape(lItem, TheType)
        Next

        'Save TShapes
        Dim tItem As TShape
        For Each tItem In Item.TShapes
            TShapeDB.addTShape(tItem, TheType)
        Next

        'Save UShapes
        Dim uItem As UShape
        For Each uItem In Item.UShapes
            UShapeDB.addUShape(uItem, TheType)
        Next

        'Save NoShapes
        Dim noShapeItem As NoShape
        For Each noShapeItem In Item.NoShapes
            NoShapeDB.addNoShape(noShapeItem, TheType)
        Next

    End Sub

    'Square Foot For Assessment
    Public Shared Sub AddSquareFootForAssessment(ByVal Item As SquareFoot, ByVal AssessmentID As String, ByVal TheType As String)

        ' Any exception stops the remaining saves and is passed on to the caller. Rows already
        ' written stay written, so a partial save is possible.
        Try
            'Save Square Foot
            SquareFootDB.AddSquareFoot(Item, TheType)

            Dim sItem As SquareShape
            For Each sItem In Item.SquareShapes
                SquareShapeDB.addSquareShape(sItem, TheType)
            Next

            'Save LShapes
            Dim lItem As LShape
            For Each lItem In Item.LShapes
                LShapeDB.addLShape(lItem, TheType)
            Next

            'Save TShapes
            Dim tItem As TShape
            For Each tItem In Item.TShapes
                TShapeDB.addTShape(tItem, TheType)
            Next

            'Save UShapes
            Dim uItem As UShape
            For Each uItem In Item.UShapes
                UShapeDB.addUShape(uItem, TheType)
            Next

            'Save NoShapes
            Dim noShapeItem As NoShape
            For Each noShapeItem In Item.NoShapes
                NoShapeDB.addNoShape(noShapeItem, TheType)
            Next

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace, so the
            ' caller sees the failing DB call rather than this method.
            Throw
        End Try

    End Sub

    'Get Square Foot for Assessment
    Public Shared Function getSquareFootForAssessment(ByVal AssessmentID As String, ByVal TheType As String) As SquareFoot
        Return SquareFootDB.getSquareFootForAssessment(AssessmentID, TheType)
    End Function

    'Get SquareFoot for Property
    Public Shared Function getSquareFootForProperty(ByVal PropertyID As String, ByVal TheType As String) As SquareFoot
        Return SquareFootDB.getSquareFootForProperty(PropertyID, TheType)
    End Function

    Public Shared Function getSquareFootForPropertyFromServer(ByVal PropertyID As String, ByVal TheType As String) As SquareFoot
        ' This empty object is always replaced by the result of one of the two branches below.
        Dim tmp As New SquareFoot()

        ' Only a TheType equal to "Property" loads by property; any other value treats the
        ' PropertyID argument as an assessment ID and loads through the assessment method.
        If TheType = "Property" Then
            tmp = SquareFootDB.getSquareFootForPropertyFromServer(PropertyID, TheType)
        Else
            tmp = SquareFootDB.getSquareFootForAssessmentFromServer(PropertyID, TheType)
        End If

        Return tmp
    End Function

    'Cascade Assignment Saving
    Public Shared Sub AddSquareFootToAssignment(ByVal theSquareFoot As SquareFoot)

        'Square Foots
        SquareFootDB.AddSquareFootForAssessment(theSquareFoot)

        'Square Shapes
        Dim sItem As SquareShape
        ' The assignment path takes no type string, and each shape goes to its server-side
        ' assignment method, in the same order as the local saves; an exception stops the
        ' remaining saves.
        For Each sItem In theSquareFoot.SquareShapes
            SquareShapeDB.AddSquareShapeToAssignmentServer(sItem)
        Next

        'L Shapes
        Dim lItem As LShape
        For Each lItem In theSquareFoot.LShapes
            LShapeDB.AddLShapeToAssignmentServer(lItem)
        Next

        'T Shapes
        Dim tItem As TShape
        For Each tItem In theSquareFoot.TShapes
            TShapeDB.AddTShapeToAssignmentServer(tItem)
        Next

        'U Shapes
        Dim uItem As UShape
        For Each uItem In theSquareFoot.UShapes
            UShapeDB.AddUShapeToAssignmentServer(uItem)
        Next

        'No Shapes
        Dim noShapeItem As NoShape
        For Each noShapeItem In theSquareFoot.NoShapes
            NoShapeDB.AddNoShapeToAssignmentServer(noShapeItem)
        Next

    End Sub

End Class

Public Class SquareFootCollection
    Inherits CollectionBase

    Public Sub New()
    End Sub

    ''' <summary>
    ''' InnerList(index) throws ArgumentOutOfRangeException for an index outside 0 to Count-1, and
    ''' the Object is converted to SquareFoot implicitly.
    ''' </summary>
    Public Function item(ByVal index As Integer) As SquareFoot
        Return InnerList(index)
    End Function

    Public Function add(ByVal item As SquareFoot) As Integer
        ' Returns the zero-based position of the appended item, as ArrayList.Add does; for
        ' example, the first add returns 0.
        Return InnerList.Add(item)
    End Function

End Class
