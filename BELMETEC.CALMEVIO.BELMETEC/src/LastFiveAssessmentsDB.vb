''' <summary>
''' Keeps a short list of recent assessments in the local database and reads it back.
''' LastFiveAssessments is the row object, and its shared methods hand off to LastFiveAssessmentsDB,
''' whose methods each open their own connection and run one stored query. Replacing the list
''' deletes every stored row first and then inserts the given items one at a time, so on success the
''' table holds exactly the items passed in. LastFiveAssessmentsCollection is the typed list that
''' getAssessments fills.
''' </summary>
Public Class LastFiveAssessments
    Private m_AssessmentID As String
    Private m_PropertyID As String
    Private m_StreetAddress As String
    Private m_StructureType As String
    ''' <summary>
    ''' ZOrder is stored and read back with each row and is 0 until set.
    ''' </summary>
    Private m_ZOrder As Integer


    Public Property AssessmentID() As String
        Get
            Return m_AssessmentID
        End Get
        Set(ByVal Value As String)
            m_AssessmentID = Value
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

    Public Property StreetAddress() As String
        Get
            Return m_StreetAddress
        End Get
        Set(ByVal Value As String)
            m_StreetAddress = Value
        End Set
    End Property

    Public Property StructureType() As String
        Get
            Return m_StructureType
        End Get
        Set(ByVal Value As String)
            m_StructureType = Value
        End Set
    End Property

    Public Property ZOrder() As Integer
        Get
            Return m_ZOrder
        End Get
        Set(ByVal Value As Integer)
            m_ZOrder = Value
        End Set
    End Property

    Sub New()


    End Sub

    ' A Sub new which takes an existing LastFiveAssessments class
    ' and itterates threw their properties.
    Sub New(ByVal LastFiveAssessments As LastFiveAssessments)

        With LastFiveAssessments

            m_AssessmentID = .AssessmentID
            m_PropertyID = .PropertyID
            m_StreetAddress = .StreetAddress
            m_StructureType = .StructureType
            m_ZOrder = .ZOrder

        End With

    End Sub

    '=============================================================

    Public Shared Function getAssessments() As LastFiveAssessmentsCollection
        ' This empty collection is discarded when the next line assigns the result of
        ' LastFiveAssessmentsDB.getAssessments.
        Dim theCollection As New LastFiveAssessmentsCollection

        theCollection = LastFiveAssessmentsDB.getAssessments

        Return theCollection
    End Function

    ''' <summary>
    ''' Deletes all stored rows, then inserts the items in list order. No transaction spans these
    ''' calls, so if an insert throws, the table keeps only the rows added before it. Each element
    ''' must be a LastFiveAssessments, or the cast in the For Each throws.
    ''' </summary>
    Public Shared Sub UpdateTheLastFiveAssessments(ByVal theAssessments As ArrayList)

        LastFiveAssessmentsDB.deleteAllAssessments()

        For Each anAssessment As LastFiveAssessments In theAssessments
            LastFiveAssessmentsDB.AddAssessment(anAssessment)
        Next

    End Sub

End Class


''' <summary>
''' Typed list filled by getAssessments; item casts each entry back to LastFiveAssessments.
''' </summary>
Public Class LastFiveAssessmentsCollection
    Inherits System.Collections.CollectionBase


    Public Function item(ByVal index As Integer) As LastFiveAssessments
        Return CType(InnerList(index), LastFiveAssessments)
    End Function

    Public Function add(ByVal item As LastFiveAssessments) As Integer
        Return InnerList.Add(item)
    End Function

End Class

Public Class LastFiveAssessmentsDB
    Inherits DataAccess


    ''' <summary>
    ''' Reads every row of qryGetLastFiveAssessments, in the order the query returns them, into a
    ''' new collection; no rows gives an empty collection.
    ''' </summary>
    Public Shared Function getAssessments() As LastFiveAssessmentsCollection


        Dim theCollection As New LastFiveAssessmentsCollection
        Dim conn As New OleDb.OleDbConnection(ConnectionString("Local"))

        conn.Open()
        Dim reader As OleDb.OleDbDataReader
        Try

        Dim cmd As New OleDb.OleDbCommand("qryGetLastFiveAssessments", conn)
        cmd.CommandType = CommandType.StoredProcedure

        reader = cmd.ExecuteReader
        While reader.Read
            ' Declared As Object, so the property sets in the With block are late bound and
            ' resolved at run time; a misspelt property name would fail only when this line runs.
            Dim anAssessment As Object = New LastFiveAssessments
            With anAssessment
                ' Null columns are skipped, leaving strings as Nothing and ZOrder as 0.
                If Not IsDBNull(reader.Item("AssessmentID")) Then .AssessmentID = reader.Item("AssessmentID")
                If Not IsDBNull(reader.Item("PropertyID")) Then .PropertyID = reader.Item("PropertyID")
                If Not IsDBNull(reader.Item("StreetAddress")) Then .StreetAddress = reader.Item("StreetAddress")
                If Not IsDBNull(reader.Item("StructureType")) Then .StructureType = reader.Item("StructureType")
                If Not IsDBNull(reader.Item("ZOrder")) Then .ZOrder = reader.Item("ZOrder")
            End With
            theCollection.add(anAssessment)
        End While
        Finally
        ' Closes the reader before the connection, which the provider needs before the connection
        ' can be closed cleanly.
        If reader IsNot Nothing Then reader.Close()
        conn.Close()
        End Try

        ' Returned after the Finally, so the connection is already closed; the collection holds
        ' plain objects that do not need it.
        Return theCollection


    End Function

    ''' <summary>
    ''' Empties the stored list through qryDeleteLastFiveAssessments, which takes no parameters.
    ''' </summary>
    Public Shared Sub deleteAllAssessments()

        Dim conn As New OleDb.OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try

        Dim cmd As New OleDb.OleDbCommand("qryDeleteLastFiveAssessments", conn)
        cmd.CommandType = CommandType.StoredProcedure


        ' The reader only runs the delete; nothing is read from it.
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader

        reader.Close()

        Finally
        conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Positional parameters, in the order AssessmentID, PropertyID, StreetAddress, StructureType,
    ''' ZOrder. Unlike the inspector inserts, string properties that are Nothing are sent as Null,
    ''' not as an empty string.
    ''' </summary>
    Public Shared Sub AddAssessment(ByVal item As LastFiveAssessments)

        Dim conn As OleDb.OleDbConnection
        conn = New OleDb.OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try

        Dim cmd As New OleDb.OleDbCommand("qryAddLastFiveAssessments", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim AssessmentID As New OleDb.OleDbParameter            'SAVE
        AssessmentID.ParameterName = "AssessmentID"
        If item.AssessmentID Is Nothing Then AssessmentID.Value = DBNull.Value Else AssessmentID.Value = item.AssessmentID
        cmd.Parameters.Add(AssessmentID)

        Dim PropertyID As New OleDb.OleDbParameter            'SAVE
        PropertyID.ParameterName = "PropertyID"
        If item.PropertyID Is Nothing Then PropertyID.Value = DBNull.Value Else PropertyID.Value = item.PropertyID
        cmd.Parameters.Add(PropertyID)

        Dim StreetAddress As New OleDb.OleDbParameter            'SAVE
        StreetAddress.ParameterName = "StreetAddress"
        If item.StreetAddress Is Nothing Then StreetAddress.Value = DBNull.Value Else StreetAddress.Value = item.StreetAddress
        cmd.Parameters.Add(StreetAddress)

        Dim StructureType As New OleDb.OleDbParameter            'SAVE
        StructureType.ParameterName = "StructureType"
        If item.StructureType Is Nothing Then StructureType.Value = DBNull.Value Else StructureType.Value = item.StructureType
        cmd.Parameters.Add(StructureType)

        Dim ZOrder As New OleDb.OleDbParameter            'SAVE
        ZOrder.ParameterName = "ZOrder"
        ' ZOrder is an Integer, so it is always sent as a value and never as Null; an unset ZOrder
        ' is stored as 0.
        ZOrder.Value = item.ZOrder
        cmd.Parameters.Add(ZOrder)

        ' The reader only runs the insert and is closed at once.
        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        reader.Close()
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes only the rows matching one AssessmentID through qryDeleteFromLastFiveAssessments,
    ''' leaving the others in place, unlike deleteAllAssessments.
    ''' </summary>
    Public Shared Sub RemoveFromLAstFIve(ByVal AssessmentID As String)
        Dim conn As New OleDb.OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Try

        Dim cmd As New OleDb.OleDbCommand("qryDeleteFromLastFiveAssessments", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim annid As New OleDb.OleDbParameter
        annid.ParameterName = "AssessmentID"
        annid.Value = AssessmentID
        cmd.Parameters.Add(annid)

        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader

        reader.Close()
        Finally
        conn.Close()
        End Try

    End Sub
End Class
