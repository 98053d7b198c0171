''' <summary>
''' Assignment holds one inspection assignment's identifiers, inspector, status, status date and
''' linked property, and its shared methods hand all storage and querying to AssignmentDB. The
''' single-record lookups treat a loaded record whose AssignmentID is Nothing as not found and
''' return Nothing; otherwise they replace wProperty with a full TheProperty fetched by its
''' ThePropertyID, from the local or server store to match where the assignment came from. Writes go
''' to AssignmentDB first, and the update path then pushes the linked property through TheProperty's
''' update methods. The list lookups return AssignmentDB's collection as is, except the server
''' inspector-ID list, which reloads each item's property.
''' </summary>
Public Class Assignment

    Private m_AssignmentID As String


    Public Property AssignmentID() As String
        Get
            Return m_AssignmentID
        End Get
        Set(ByVal Value As String)
            m_AssignmentID = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as a new TheProperty, so a fresh instance has an object here rather than Nothing, and
    ''' wProperty.ThePropertyID can be read before any property is assigned.
    ''' </summary>
    Private m_wProperty As New TheProperty
    Public Property wProperty() As TheProperty
        Get
            Return m_wProperty
        End Get
        Set(ByVal Value As TheProperty)
            m_wProperty = Value
        End Set
    End Property

    'SubscriberID is FieldInspectorID
    Private m_FieldInspectorID As String
    Public Property FieldInspectorID() As String
        Get
            Return m_FieldInspectorID
        End Get
        Set(ByVal Value As String)
            m_FieldInspectorID = Value
        End Set
    End Property


    Private m_DataBaseID As String
    Public Property DataBaseID() As String
        Get
            Return m_DataBaseID
        End Get
        Set(ByVal Value As String)
            m_DataBaseID = Value
        End Set
    End Property

    Private m_LocalAssignmentID As String
    Public Property LocalAssignmentID() As String
        Get
            Return m_LocalAssignmentID
        End Get
        Set(ByVal Value As String)
            m_LocalAssignmentID = Value
        End Set
    End Property

    Private m_InspectorName As String
    Public Property InspectorName() As String
        Get
            Return m_InspectorName
        End Get
        Set(ByVal Value As String)
            m_InspectorName = Value
        End Set
    End Property

    Private m_CurrentStatus As String
    Public Property CurrentStatus() As String
        Get
            Return m_CurrentStatus
        End Get
        Set(ByVal Value As String)
            m_CurrentStatus = Value
        End Set
    End Property

    Private m_StatusDate As String
    ''' <summary>
    ''' The date is kept as a String with no parsing or format check, so its format is whatever the
    ''' caller or AssignmentDB supplies.
    ''' </summary>
    Public Property StatusDate() As String
        Get
            Return m_StatusDate
        End Get
        Set(ByVal Value As String)
            m_StatusDate = Value
        End Set
    End Property

    Private m_AssessmentID As String
    'added on 04/01/2003, add assement id from assement table up to the assignment table
    'for sync purpose
    Public Property AssessmentID() As String
        Get
            Return m_AssessmentID
        End Get
        Set(ByVal Value As String)
            m_AssessmentID = Value
        End Set
    End Property
    'end added 04/01/2003

    Public Sub New(ByVal Assignment As Assignment)

        ' Copies every field of the given instance, wProperty included, so the argument must not
        ' be Nothing or the With block fails on the first member read.
        With Assignment
            m_AssignmentID = .AssignmentID
            m_wProperty = .wProperty
            m_FieldInspectorID = .FieldInspectorID
            m_DataBaseID = .DataBaseID
            m_LocalAssignmentID = .LocalAssignmentID
            m_InspectorName = .InspectorName
            m_CurrentStatus = .CurrentStatus
            m_StatusDate = .StatusDate
            m_AssessmentID = .AssessmentID
        End With
    End Sub

    ''' <summary>
    ''' Leaves every String field Nothing; a Nothing AssignmentID is what getAssignment and
    ''' getAssignmentFromServer treat as not found.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Shared Sub AddNewAssignment(ByVal AssignmentID As String, _
           ByVal InspectorID As String, ByVal PropertyID As String, _
           ByVal DataBaseID As String, ByVal LocalID As String)

        ' The row is inserted before SetAssignmentInitialStatus runs by the same AssignmentID, so
        ' the status is set on an assignment that has already been written.
        AssignmentDB.AddNewAssignment(AssignmentID, InspectorID, PropertyID, DataBaseID, LocalID)
        'added 06/01/2004
        'set the assignment initial status
        AssignmentDB.SetAssignmentInitialStatus(AssignmentID)
        'end added
    End Sub
    'added 09/04/2003
    Public Shared Sub updateAssignment(ByVal theAssignment As Assignment, ByVal DataBaseType As String)
        AssignmentDB.updateAssignment(theAssignment)
        ' Only the exact string "Server" takes the first branch; any other value, Nothing
        ' included, runs the same server update and then UpdateFullProperty as well. Both calls
        ' pass Nothing as their second argument.
        If DataBaseType = "Server" Then
            TheProperty.UpdateAssignmentPropertyServer(theAssignment.wProperty, Nothing)
        Else
            TheProperty.UpdateAssignmentPropertyServer(theAssignment.wProperty, Nothing)
            TheProperty.UpdateFullProperty(theAssignment.wProperty, _
                                Nothing)
        End If
    End Sub

    Public Shared Function getAllAssignments() As AssignmentCollection

        ' Returns AssignmentDB's collection directly; unlike
        ' getAllAssignments_InspectorIDFromServer, no property is reloaded here.
        Return AssignmentDB.getAllAssignments()
    End Function
    'added 03/13/2004
    'for getting assignments from server
    Public Shared Function getAllAssignmentsFromServer() As AssignmentCollection

        Return AssignmentDB.getAllAssignmentsFromServer()
    End Function
    'end of adding

    Public Shared Function getAllAssignmentsWithCriteria(ByVal wherePart As String, _
    ByVal ContainsCustom As Boolean) As AssignmentCollection

        ' This empty collection is replaced by whichever AssignmentDB method runs below; wherePart
        ' is passed through unchanged in both branches.
        Dim theAssignments As New AssignmentCollection
        'If the user chose an attribute from either 
        'community or property to search on, use the 
        'first db method
        If ContainsCustom = False Then
            theAssignments = AssignmentDB.getAllAssignmentsWithCriteria(wherePart)
        Else
            'if the user chose a custom search, add 
            'two new tables to the sql statement
            'and execute the second db method
            theAssignments = AssignmentDB.getAllAssignmentsWithCriteriaCustom(wherePart)
        End If

        Return theAssignments

    End Function

    Public Shared Function getAssignment(ByVal assignmentID As String) As Assignment

        ' The result is read at once through .AssignmentID, so this relies on AssignmentDB
        ' returning an object even when no row matches. When an ID is present, the property ID
        ' already held in wProperty (say 42) is used to fetch the full property 42, which replaces
        ' the partial one.
        Dim theAssignment As Assignment = AssignmentDB.getAssignment(assignmentID)
        Dim tmpID As String
        tmpID = theAssignment.AssignmentID
        If tmpID Is Nothing Then
            Return Nothing
        End If
        With theAssignment
            .wProperty = TheProperty.getTheProperty(theAssignment.wProperty.ThePropertyID)
        End With
        Return theAssignment

    End Function

    Public Shared Function getAssignmentFromServer(ByVal assignmentID As String) As Assignment

        ' Same flow as getAssignment, but both the assignment and its property come from the
        ' server methods, so a server assignment is never paired with a locally loaded property
        ' here.
        Dim theAssignment As Assignment = AssignmentDB.getAssignmentFromServer(assignmentID)
        Dim tmpID As String
        tmpID = theAssignment.AssignmentID
        If tmpID Is Nothing Then
            Return Nothing
        End If
        With theAssignment
            .wProperty = TheProperty.getThePropertyFromServer(theAssignment.wProperty.ThePropertyID)
        End With
        Return theAssignment

    End Function


    ''' <summary>
    ''' Passes the ID straight through and returns whatever AssignmentDB finds, with no check on the
    ''' result.
    ''' </summary>
    Public Shared Function getFieldInspectorID_AssignmentID(ByVal AssignmentID As String) As String
        Return AssignmentDB.getFieldInspectorID_AssignmentID(AssignmentID)
    End Function

    'added on 10/22/2003
    Public Shared Sub AssignToInspector(ByVal AssignmentID As String, ByVal FieldInspectorID As String)
        ' Only AssignmentDB is called; any Assignment object already in memory keeps its old
        ' FieldInspectorID until reloaded.
        AssignmentDB.AssignToInspector(AssignmentID, FieldInspectorID)

    End Sub

    '*************************************
    'get all assignments with inspector ID
    '**************************************
    Public Shared Function getAllAssignments_InspectorID(ByVal InspectorID As String) As AssignmentCollection

        ' Takes the inspector ID as a String and returns the collection without reloading
        ' properties, unlike the server variant below.
        Return AssignmentDB.getAllAssignments_InspectorID(InspectorID)
    End Function

    '*************************************
    'get all assignments with inspector ID
    'get assignments from server
    '**************************************
    Public Shared Function getAllAssignments_InspectorIDFromServer(ByVal InspectorID As String) As AssignmentCollection

        Dim theAssignments As New AssignmentCollection
        theAssignments = AssignmentDB.getAllAssignments_InspectorIDFromServer(InspectorID)
        Dim theAssignment As Assignment
        'need to do it for every assignment in theAssignments
        For Each theAssignment In theAssignments
            ' One property fetch runs per assignment, so a list of 10 assignments costs 11 data
            ' calls in all: one for the list and ten for the properties.
            theAssignment.wProperty = TheProperty.getThePropertyFromServer(theAssignment.wProperty.ThePropertyID)
        Next
        'end of adding

        Return theAssignments
    End Function


    ''' <summary>
    ''' Here the inspector ID is an Integer, while the other inspector-ID lookups take a String.
    ''' ContainsCustom chooses between the plain and the custom AssignmentDB query just as in
    ''' getAllAssignmentsWithCriteria.
    ''' </summary>
    Public Shared Function getAllAssignmentsWithCriteria_InspectorID(ByVal wherePart As String, _
    ByVal ContainsCustom As Boolean, ByVal InspectorID As Integer) As AssignmentCollection

        Dim theAssignments As New AssignmentCollection
        'If the user chose an attribute from either 
        'community or property to search on, use the 
        'first db method
        If ContainsCustom = False Then
            theAssignments = AssignmentDB.getAllAssignmentsWithCriteria_InspectorID(wherePart, InspectorID)
        Else
            'if the user chose a custom search, add 
            'two new tables to the sql statement
            'and execute the second db method
            theAssignments = AssignmentDB.getAllAssignmentsWithCriteriaCustom_InspectorID(wherePart, InspectorID)
        End If

        Return theAssignments

    End Function

    '*******************************
    'insert new assignment to local DB
    'added 05/25/2004
    '*******************************
    Public Shared Sub insertSynAssignment( _
         ByVal ASSIGNMENTID As Integer, _
             ByVal ParcelNumber As String, ByVal LotNumber As String, ByVal AddressLine1 As String, _
             ByVal StreetSuffixID As Integer, ByVal AddressLine2 As String, ByVal City As String, _
             ByVal CountyID As Integer, ByVal StateID As Integer, ByVal Zip As String, _
             ByVal OwnerFirstName As String, ByVal OwnerLastName As String, _
             ByVal CommunityName As String, ByVal CommunityID As Integer, _
             ByVal YearOfConstruction As String, ByVal FirmPanel As String, _
             ByVal SuffixID As String, ByVal DateOfFirmPanel As String, _
             ByVal FirmZoneID As Integer, ByVal BFE As Double, _
             ByVal RegFloodwayID As Integer, ByVal DataBaseID As String, ByVal FieldInspectorID As String)
        ' All 23 values are passed by position, so their order must match
        ' AssignmentDB.insertSynAssignment exactly; the ID arrives as an Integer here though
        ' AssignmentID is a String elsewhere in this class.
        AssignmentDB.insertSynAssignment(ASSIGNMENTID, ParcelNumber, LotNumber, AddressLine1, _
        StreetSuffixID, AddressLine2, City, _
                CountyID, StateID, Zip, _
                OwnerFirstName, OwnerLastName, _
                CommunityName, CommunityID, _
                YearOfConstruction, FirmPanel, _
                SuffixID, DateOfFirmPanel, _
                FirmZoneID, BFE, _
                RegFloodwayID, DataBaseID, FieldInspectorID)
    End Sub
    '*******************************
    'end of adding
    '*******************************

End Class
