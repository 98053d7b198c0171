' Reads and writes square-foot records and their shape lists through named stored procedures over
' OLE DB, using a connection string keyed "Local" or "Server" or a connection from
' TheDataBaseConnection. Several SquareFootDB methods pick a Property or Assessment variant of
' each procedure from the TheType string. The get methods fill one SquareFoot from the result rows
' and then attach square, L, T, U and no-shape collections by passing that filled record and
' TheType to each shape type's loader. SquareShape holds one shape's values and its shared methods
' hand work to SquareShapeDB, while SquareShapeCollection is the typed list those loaders return.
Imports System.Data.OleDb

''' <summary>
''' Only shared methods and no fields, so nothing is kept between calls; each method builds its own
''' command and parameters.
''' </summary>
Public Class SquareFootDB
    Inherits DataAccess

    ''' <summary>
    ''' Inserts one SquareFoot on the Local connection. When TheType equals "Property" the row is
    ''' tied to PropertyID, otherwise to AssessmentID; any other string, including Nothing (which VB
    ''' compares as an empty string), takes the assessment branch. SquareFootID comes from the
    ''' caller and is passed in, not generated here.
    ''' </summary>
    Public Shared Sub AddSquareFoot(ByVal theSquareFoot As SquareFoot, ByVal TheType As String)
        Dim connection As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        ' Open sits before Try, so if it throws there is nothing to close; once it succeeds, the
        ' Finally closes the connection even when a parameter or the procedure fails.
        connection.Open()

        Try
        Dim command As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            command.CommandText = "qryAddSquareFoot_Property"
            command.Connection = connection
        Else
            command.CommandText = "qryAddSquareFoot_Assessment"
            command.Connection = connection
        End If
        command.CommandType = CommandType.StoredProcedure

        ' OLE DB binds stored-procedure parameters by position, not by name, so the add order here
        ' (ID, then owner ID, then total) must match the procedure's parameter list.
        Dim SquareFootID As OleDbParameter = New OleDbParameter()
        SquareFootID.ParameterName = "SquareFootID"
        SquareFootID.Value = theSquareFoot.SquareFootID
        command.Parameters.Add(SquareFootID)
        ' The second parameter follows the same TheType choice as the procedure name, so the
        ' property procedure receives PropertyID and the assessment procedure AssessmentID.
        If TheType = "Property" Then
            Dim PropertyID As OleDbParameter = New OleDbParameter()
            PropertyID.ParameterName = "PropertyID"
            PropertyID.Value = theSquareFoot.PropertyID
            command.Parameters.Add(PropertyID)
        Else
            Dim AssessmentID As OleDbParameter = New OleDbParameter()
            AssessmentID.ParameterName = "AssessmentID"
            AssessmentID.Value = theSquareFoot.AssessmentID
            command.Parameters.Add(AssessmentID)
        End If

        Dim TotalSquareFoot As OleDbParameter = New OleDbParameter()
        TotalSquareFoot.ParameterName = "TotalSquareFoot"
        TotalSquareFoot.Value = theSquareFoot.TotalSquareFoot
        command.Parameters.Add(TotalSquareFoot)

        ' No rows are read; ExecuteReader only runs the procedure, and the reader is closed
        ' straight away, before the Finally closes the connection.
        Dim dbReader As OleDbDataReader = command.ExecuteReader
        dbReader.Close()

        Finally
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same insert as the property branch of AddSquareFoot, but on the Server connection and with
    ''' no TheType choice, so the record is sent with its PropertyID.
    ''' </summary>
    Public Shared Sub AddSquareFootToServer(ByVal theSquareFoot As SquareFoot)
        Dim connection As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Server"))
        connection.Open()

        Try
        Dim command As OleDbCommand = New OleDbCommand()
        command.CommandText = "qryAddSquareFoot_Property"
        command.Connection = connection
        command.CommandType = CommandType.StoredProcedure

        Dim SquareFootID As OleDbParameter = New OleDbParameter()
        SquareFootID.ParameterName = "SquareFootID"
        SquareFootID.Value = theSquareFoot.SquareFootID
        command.Parameters.Add(SquareFootID)

        Dim PropertyID As OleDbParameter = New OleDbParameter()
        PropertyID.ParameterName = "PropertyID"
        PropertyID.Value = theSquareFoot.PropertyID
        command.Parameters.Add(PropertyID)

        Dim TotalSquareFoot As OleDbParameter = New OleDbParameter()
        TotalSquareFoot.ParameterName = "TotalSquareFoot"
        TotalSquareFoot.Value = theSquareFoot.TotalSquareFoot
        command.Parameters.Add(TotalSquareFoot)

        Dim dbReader As OleDbDataReader = command.ExecuteReader
        dbReader.Close()

        Finally
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads one record by SquareFootID from the Local connection, then fills its five shape lists.
    ''' If no row matches, the returned object keeps its default fields and the shape loaders are
    ''' still called with it.
    ''' </summary>
    Public Shared Function getSquareFoot(ByVal SquareFootID As String, ByVal TheType As String) As SquareFoot
        Dim theSquareFoot As New SquareFoot
        Dim connection As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        connection.Open()

        Dim theSquareFoot_ As New SquareFoot
        Try
        Dim command As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            command.CommandText = "qryGetSquareFoot_Property"
            command.Connection = connection
        Else
            command.CommandText = "qryGetSquareFoot_Assessment"
            command.Connection = connection
        End If
        command.CommandType = CommandType.StoredProcedure

        Dim SquareFootId_ As OleDbParameter = New OleDbParameter()
        SquareFootId_.ParameterName = "SquareFootID"
        SquareFootId_.Value = SquareFootID
        command.Parameters.Add(SquareFootId_)

        Dim dbReader As OleDbDataReader = command.ExecuteReader

        ' If several rows come back, each overwrites the fields in turn, so the last row wins; a
        ' DBNull column leaves the earlier value, e.g. rows (5, 120) then (5, NULL) leave
        ' TotalSquareFoot at 120.
        While (dbReader.Read)
            With theSquareFoot_
                If (IsDBNull(dbReader.Item("SquareFootID")) = False) Then .SquareFootID = dbReader.Item("SquareFootID")
                If (IsDBNull(dbReader.Item("TotalSquareFoot")) = False) Then .TotalSquareFoot = dbReader.Item("TotalSquareFoot")
            End With
        End While
        dbReader.Close()
        Finally
            connection.Close()
        End Try

        ' The shape loaders run after the Finally has closed this connection, so they do not share
        ' it; each is given the filled record and the same TheType.
        theSquareFoot_.SquareShapes = SquareShape.getAllSquareShapes(theSquareFoot_, TheType)
        theSquareFoot_.LShapes = LShape.getAllLShapes(theSquareFoot_, TheType)
        theSquareFoot_.TShapes = TShape.getAllTShapes(theSquareFoot_, TheType)
        theSquareFoot_.UShapes = UShape.getAllUShapes(theSquareFoot_, TheType)
        theSquareFoot_.NoShapes = NoShape.getAllNoShapes(theSquareFoot_, TheType)

        Return theSquareFoot_
    End Function

    ''' <summary>
    ''' Deletes by SquareFootID on the Local connection, choosing the property or assessment
    ''' procedure as AddSquareFoot does. Only the square-foot procedure is run; this method sends no
    ''' delete for shape rows.
    ''' </summary>
    Public Shared Sub delSquareFoot(ByVal SquareFootID As String, ByVal TheType As String)
        Dim connection As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        connection.Open()

        Try
        Dim command As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            command.CommandText = "qryDeleteSquareFoot_Property"
            command.Connection = connection
        Else
            command.CommandText = "qryDeleteSquareFoot_Assessment"
            command.Connection = connection
        End If
        command.CommandType = CommandType.StoredProcedure

        Dim SquareFootId_ As OleDbParameter = New OleDbParameter()
        SquareFootId_.ParameterName = "SquareFootID"
        SquareFootId_.Value = SquareFootID
        command.Parameters.Add(SquareFootId_)

        Dim dbReader As OleDbDataReader = command.ExecuteReader
        dbReader.Close()

        Finally
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Finds the record for an assessment on the connection returned by
    ''' TheDataBaseConnection.getLocalDatabaseConnection. This method does not open it, so that
    ''' connection must already be open for ExecuteReader to succeed.
    ''' </summary>
    Public Shared Function getSquareFootForAssessment(ByVal AssessmentID As String, ByVal TheType As String) As SquareFoot
        Dim theSquareFoot As New SquareFoot
        Dim connection As New OleDbConnection
        connection = TheDataBaseConnection.getLocalDatabaseConnection
        Dim command As New OleDbCommand("qryGetSquareFoot_AssessmentID", connection)
        command.CommandType = CommandType.StoredProcedure

        Dim AssessmentID_ As New OleDbParameter
        AssessmentID_.ParameterName = "AssessmentID"
        AssessmentID_.Value = AssessmentID
        command.Parameters.Add(AssessmentID_)
        Dim dbReader As OleDbDataReader = command.ExecuteReader
        Dim theSquareFoot_ As New SquareFoot
        ' The Try starts after ExecuteReader, so only the reading is guarded, and the Finally
        ' closes the reader, not the connection.
        Try
        While (dbReader.Read)
            With theSquareFoot_
                If (IsDBNull(dbReader.Item("SquareFootID")) = False) Then .SquareFootID = dbReader.Item("SquareFootID")
                If (IsDBNull(dbReader.Item("TotalSquareFoot")) = False) Then .TotalSquareFoot = dbReader.Item("TotalSquareFoot")
            End With
        End While
        Finally
            dbReader.Close()
        End Try


        ' Shapes are loaded only when a row supplied a non-null SquareFootID; with no match the
        ' caller gets a SquareFoot whose SquareFootID is Nothing and whose shape lists are not
        ' assigned here.
        If (theSquareFoot_.SquareFootID IsNot Nothing) Then
            theSquareFoot_.SquareShapes = SquareShape.getAllSquareShapes(theSquareFoot_, TheType)
            theSquareFoot_.LShapes = LShape.getAllLShapes(theSquareFoot_, TheType)
            theSquareFoot_.TShapes = TShape.getAllTShapes(theSquareFoot_, TheType)
            theSquareFoot_.UShapes = UShape.getAllUShapes(theSquareFoot_, TheType)
            theSquareFoot_.NoShapes = NoShape.getAllNoShapes(theSquareFoot_, TheType)
        End If

        Return theSquareFoot_
    End Function

    ''' <summary>
    ''' Same lookup as getSquareFootForAssessment, but on its own Server connection, which is opened
    ''' here and closed in the Finally.
    ''' </summary>
    Public Shared Function getSquareFootForAssessmentFromServer(ByVal AssessmentID As String, ByVal TheType As String) As SquareFoot
        Dim connection As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Server"))
        connection.Open()
        Dim theSquareFoot_ As New SquareFoot
        Try
        Dim command As New OleDbCommand("qryGetSquareFoot_AssessmentID", connection)
        command.CommandType = CommandType.StoredProcedure

        Dim AssessmentID_ As New OleDbParameter
        AssessmentID_.ParameterName = "AssessmentID"
        AssessmentID_.Value = AssessmentID
        command.Parameters.Add(AssessmentID_)
        Dim dbReader As OleDbDataReader = command.ExecuteReader
        While (dbReader.Read)
            With theSquareFoot_
                If (IsDBNull(dbReader.Item("SquareFootID")) = False) Then .SquareFootID = dbReader.Item("SquareFootID")
                If (IsDBNull(dbReader.Item("TotalSquareFoot")) = False) Then .TotalSquareFoot = dbReader.Item("TotalSquareFoot")
            End With
        End While
        dbReader.Close()
        Finally
            ' This runs before the shape loaders below, so they never use this connection.
            connection.Close()
        End Try

        If (theSquareFoot_.SquareFootID IsNot Nothing) Then
            theSquareFoot_.SquareShapes = SquareShape.getAllSquareShapes(theSquareFoot_, TheType)
            theSquareFoot_.LShapes = LShape.getAllLShapes(theSquareFoot_, TheType)
            theSquareFoot_.TShapes = TShape.getAllTShapes(theSquareFoot_, TheType)
            theSquareFoot_.UShapes = UShape.getAllUShapes(theSquareFoot_, TheType)
            theSquareFoot_.NoShapes = NoShape.getAllNoShapes(theSquareFoot_, TheType)
        End If

        Return theSquareFoot_
    End Function

    ''' <summary>
    ''' Sends only TotalSquareFoot and SquareFootID, choosing the property or assessment update
    ''' procedure as AddSquareFoot does; owner IDs are not passed.
    ''' </summary>
    Public Shared Sub UpdateSquareFoot(ByVal Item As SquareFoot, ByVal TheType As String)
        Dim connection As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        connection.Open()

        Try
        Dim command As OleDbCommand = New OleDbCommand()
        If TheType = "Property" Then
            command.CommandText = "qryUpdateSquareFoot_Property"
            command.Connection = connection
        Else
            command.CommandText = "qryUpdateSquareFoot_Assessment"
            command.Connection = connection
        End If

        command.CommandType = CommandType.StoredProcedure

        ' Total is added before the ID because OLE DB matches parameters by position; swapping
        ' them would send the ID as the total and the total as the ID.
        Dim TotalSquareFoot As OleDbParameter = New OleDbParameter()
        TotalSquareFoot.ParameterName = "TotalSquareFoot"
        TotalSquareFoot.Value = Item.TotalSquareFoot
        command.Parameters.Add(TotalSquareFoot)

        Dim SquareFootID As OleDbParameter = New OleDbParameter()
        SquareFootID.ParameterName = "SquareFootID"
        SquareFootID.Value = Item.SquareFootID
        command.Parameters.Add(SquareFootID)

        Dim dbReader As OleDbDataReader = command.ExecuteReader
        dbReader.Close()

        Finally
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Property counterpart of getSquareFootForAssessment on the same kind of local connection, but
    ''' it also copies PropertyID from the row and loads the shape lists whether or not a row
    ''' matched.
    ''' </summary>
    Public Shared Function getSquareFootForProperty(ByVal PropertyID As String, ByVal TheType As String) As SquareFoot
        Dim theSquareFoot As New SquareFoot
        Dim connection As New OleDbConnection
        connection = TheDataBaseConnection.getLocalDatabaseConnection
        Dim command As New OleDbCommand("qryGetSquareFoot_PropertyID", connection)
        command.CommandType = CommandType.StoredProcedure

        Dim PropertyID_ As New OleDbParameter
        PropertyID_.ParameterName = "PropertyID"
        PropertyID_.Value = PropertyID
        command.Parameters.Add(PropertyID_)
        Dim dbReader As OleDbDataReader = command.ExecuteReader
        Dim theSquareFoot_ As New SquareFoot
        Try
        While (dbReader.Read)
            With theSquareFoot_
                If (IsDBNull(dbReader.Item("SquareFootID")) = False) Then .SquareFootID = dbReader.Item("SquareFootID")
                If (IsDBNull(dbReader.Item("PropertyID")) = False) Then .PropertyID = dbReader.Item("PropertyID")
                If (IsDBNull(dbReader.Item("TotalSquareFoot")) = False) Then .TotalSquareFoot = dbReader.Item("TotalSquareFoot")
            End With
        End While

        ' Shape loaders run inside the Try while this reader is still open, and the Finally closes
        ' the reader afterwards, including when a loader throws.
        theSquareFoot_.SquareShapes = SquareShape.getAllSquareShapes(theSquareFoot_, TheType)
        theSquareFoot_.LShapes = LShape.getAllLShapes(theSquareFoot_, TheType)
        theSquareFoot_.TShapes = TShape.getAllTShapes(theSquareFoot_, TheType)
        theSquareFoot_.UShapes = UShape.getAllUShapes(theSquareFoot_, TheType)
        theSquareFoot_.NoShapes = NoShape.getAllNoShapes(theSquareFoot_, TheType)

        Finally
            dbReader.Close()
        End Try

        Return theSquareFoot_
    End Function

    ''' <summary>
    ''' Server form of getSquareFootForProperty: the connection is opened here and closed by the
    ''' Finally after the return value is computed, and the shape lists come from the FromServer
    ''' loaders. PropertyID is not read from the row, so it keeps its SquareFoot default.
    ''' </summary>
    Public Shared Function getSquareFootForPropertyFromServer(ByVal PropertyID As String, ByVal TheType As String) As SquareFoot
        Dim theSquareFoot As New SquareFoot
        Dim connection As New OleDbConnection(DataAccess.ConnectionString("Server"))
        connection.Open()
        Try
        Dim command As New OleDbCommand("qryGetSquareFoot_PropertyID", connection)
        command.CommandType = CommandType.StoredProcedure

        Dim PropertyID_ As New OleDbParameter
        PropertyID_.ParameterName = "PropertyID"
        PropertyID_.Value = PropertyID
        command.Parameters.Add(PropertyID_)
        Dim dbReader As OleDbDataReader = command.ExecuteReader
        Dim theSquareFoot_ As New SquareFoot
        While (dbReader.Read)
            With theSquareFoot_
                If (IsDBNull(dbReader.Item("SquareFootID")) = False) Then .SquareFootID = dbReader.Item("SquareFootID")
                If (IsDBNull(dbReader.Item("TotalSquareFoot")) = False) Then .TotalSquareFoot = dbReader.Item("TotalSquareFoot")
            End With
        End While

        ' These loaders run while this method's reader and Server connection are still open.
        theSquareFoot_.SquareShapes = SquareShape.getAllSquareShapesFromServer(theSquareFoot_, TheType)
        theSquareFoot_.LShapes = LShape.getAllLShapesFromServer(theSquareFoot_, TheType)
        theSquareFoot_.TShapes = TShape.getAllTShapesFromServer(theSquareFoot_, TheType)
        theSquareFoot_.UShapes = UShape.getAllUShapesFromServer(theSquareFoot_, TheType)
        theSquareFoot_.NoShapes = NoShape.getAllNoShapesFromServer(theSquareFoot_, TheType)

        dbReader.Close()
        Return theSquareFoot_
        Finally
            connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Runs the same property insert on the Server connection as AddSquareFootToServer, sending
    ''' SquareFootID, PropertyID and TotalSquareFoot in that order.
    ''' </summary>
    Public Shared Sub AddSquareFootForAssessment(ByVal TheSquareFoot As SquareFoot)
        Dim connection As OleDbConnection = New OleDbConnection(DataAccess.ConnectionString("Server"))
        connection.Open()

        Try
        Dim command As OleDbCommand = New OleDbCommand()
        command.CommandText = "qryAddSquareFoot_Property"
        command.Connection = connection
        command.CommandType = CommandType.StoredProcedure

        Dim SquareFootID As OleDbParameter = New OleDbParameter()
        SquareFootID.ParameterName = "SquareFootID"
        SquareFootID.Value = TheSquareFoot.SquareFootID
        command.Parameters.Add(SquareFootID)

        Dim PropertyID As OleDbParameter = New OleDbParameter()
        PropertyID.ParameterName = "PropertyID"
        PropertyID.Value = TheSquareFoot.PropertyID
        command.Parameters.Add(PropertyID)

        Dim TotalSquareFoot As OleDbParameter = New OleDbParameter()
        TotalSquareFoot.ParameterName = "TotalSquareFoot"
        TotalSquareFoot.Value = TheSquareFoot.TotalSquareFoot
        command.Parameters.Add(TotalSquareFoot)

        Dim dbReader As OleDbDataReader = command.ExecuteReader
        dbReader.Close()

        Finally
            connection.Close()
        End Try
    End Sub

End Class

''' <summary>
''' Holds one shape row's values and links to its parent record through SquareFootID; its shared
''' methods pass their arguments straight through to SquareShapeDB.
''' </summary>
Public Class SquareShape

    Private m_SquareShapeID As String
    Private m_SquareFootID As String
    Private m_Length As Double
    Private m_Width As Double
    Private m_Stories As Double
    Private m_Description As String
    Private m_theIndex As Integer

    Public Property SquareShapeID() As String
        Get
            Return m_SquareShapeID
        End Get
        Set(ByVal value As String)
            m_SquareShapeID = value
        End Set
    End Property

    Public Property SquareFootID() As String
        Get
            Return m_SquareFootID
        End Get
        Set(ByVal value As String)
            m_SquareFootID = value
        End Set
    End Property

    Public Property Length() As Double
        Get
            Return m_Length
        End Get
        Set(ByVal value As Double)
            m_Length = value
        End Set
    End Property

    Public Property Width() As Double
        Get
            Return m_Width
        End Get
        Set(ByVal value As Double)
            m_Width = value
        End Set
    End Property

    Public Property Stories() As Double
        Get
            Return m_Stories
        End Get
        Set(ByVal value As Double)
            m_Stories = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

    Public Property theIndex() As Integer
        Get
            Return m_theIndex
        End Get
        Set(ByVal value As Integer)
            m_theIndex = value
        End Set
    End Property

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies all seven fields, including theIndex, from another instance; strings are immutable,
    ''' so the two objects stay independent afterwards.
    ''' </summary>
    Public Sub New(ByVal SquareShape As SquareShape)
        With SquareShape
            m_SquareShapeID = .SquareShapeID
            m_SquareFootID = .SquareFootID
            m_Length = .Length
            m_Width = .Width
            m_Stories = .Stories
            m_Description = .Description
            m_theIndex = .theIndex
        End With
    End Sub

    ''' <summary>
    ''' Loads by numeric ID, converted with CStr, and copies the loaded shape's fields into this
    ''' object; theIndex is not copied, so it stays 0.
    ''' </summary>
    Public Sub New(ByVal SquareShapeID As Integer, ByVal TheType As String)
        Dim theSquareShape As New SquareShape
        theSquareShape = SquareShapeDB.getSquareShape(CStr(SquareShapeID), TheType)
        With theSquareShape
            m_SquareShapeID = .SquareShapeID
            m_SquareFootID = .SquareFootID
            m_Length = .Length
            m_Width = .Width
            m_Stories = .Stories
            m_Description = .Description
        End With
    End Sub

    ''' <summary>
    ''' Wraps the loaded shape in the copy constructor, so the caller gets a separate object from
    ''' the one SquareShapeDB returned.
    ''' </summary>
    Public Shared Function getSquareShape(ByVal SquareShapeID As String, ByVal TheType As String) As SquareShape
        Return New SquareShape(SquareShapeDB.getSquareShape(SquareShapeID, TheType))
    End Function

    Public Shared Sub updSquareShape(ByVal SquareShapeID As String, ByVal Length As Double, ByVal Width As Double, ByVal Stories As Double, ByVal Description As String, ByVal TheType As String)
        SquareShapeDB.updSquareShape(SquareShapeID, Length, Width, Stories, Description, TheType)
    End Sub

    Public Shared Sub delSquareShape(ByVal SquareShapeID As String, ByVal TheType As String)
        SquareShapeDB.delSquareShape(SquareShapeID, TheType)
    End Sub

    ''' <summary>
    ''' Copies each shape reference from SquareShapeDB's collection into a new SquareShapeCollection
    ''' in the same order; the shapes themselves are shared, not cloned, and an empty result gives
    ''' an empty collection.
    ''' </summary>
    Public Shared Function getAllSquareShapes(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As SquareShapeCollection
        Dim theSquareShapeCollection As New SquareShapeCollection
        theSquareShapeCollection = SquareShapeDB.getAllSquareShapes(SquareFoot, TheType)
        Dim SquareShapes As New SquareShapeCollection
        For Each SquareShape As SquareShape In theSquareShapeCollection
            SquareShapes.add(SquareShape)
        Next
        Return SquareShapes
    End Function

    ''' <summary>
    ''' Same copy as getAllSquareShapes, over the collection from
    ''' SquareShapeDB.getAllSquareShapesFromServer.
    ''' </summary>
    Public Shared Function getAllSquareShapesFromServer(ByVal SquareFoot As SquareFoot, ByVal TheType As String) As SquareShapeCollection
        Dim theSquareShapeCollection As New SquareShapeCollection
        theSquareShapeCollection = SquareShapeDB.getAllSquareShapesFromServer(SquareFoot, TheType)
        Dim SquareShapes As New SquareShapeCollection
        For Each SquareShape As SquareShape In theSquareShapeCollection
            SquareShapes.add(SquareShape)
        Next
        Return SquareShapes
    End Function

End Class

''' <summary>
''' Typed list built on CollectionBase. Both members go through InnerList directly, so
''' CollectionBase's OnInsert and OnValidate hooks are not called.
''' </summary>
Public Class SquareShapeCollection
    Inherits System.Collections.CollectionBase

    Public Sub New()
    End Sub
    ''' <summary>
    ''' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException from the underlying
    ''' ArrayList.
    ''' </summary>
    Public Function item(ByVal index As Integer) As SquareShape
        Return CType(Me.InnerList.Item(index), SquareShape)
    End Function
    ''' <summary>
    ''' Returns the zero-based position of the new item, e.g. 0 for the first shape and 1 for the
    ''' second.
    ''' </summary>
    Public Function add(ByVal item As SquareShape) As Integer
        Return Me.InnerList.Add(item)
    End Function

End Class
