''' <summary>
''' Holds one status entry of an assignment: the assignment ID, a numeric status ID, the date of
''' that status and an active flag. Objects are made empty, copied from another instance, or filled
''' from the current row of an OleDb reader. The shared methods hand each request straight to
''' AssignmentStatusDB, which runs the queries and builds these objects from the rows it reads.
''' </summary>
Public Class AssignmentStatus

#Region " Member Variables "

    Private m_AssignmentID As String
    Private m_AssignmentStatusID As Integer
    Private m_StatusDate As Date
    Private m_IsActive As Boolean

#End Region

#Region " Constructors "

    Public Sub New()
    End Sub

    Public Sub New(ByVal AssignmentStatus As AssignmentStatus)
        With AssignmentStatus
            Me.AssignmentID = .AssignmentID
            Me.AssignmentStatusID = .AssignmentStatusID
            Me.StatusDate = .StatusDate
            Me.IsActive = .IsActive
        End With
    End Sub

    ''' <summary>
    ''' Copies the row the caller has already moved to with Read. A DBNull column leaves its field
    ''' at the type default (Nothing, 0 or Date.MinValue). IsActive is not read here, so it stays
    ''' False. A column name missing from the result set makes Item throw.
    ''' </summary>
    Public Sub New(ByVal MyReader As OleDb.OleDbDataReader)
        Dim statusOBJ As New AssignmentStatus
        With statusOBJ
            If IsDBNull(MyReader.Item("AssignmentID")) = False Then
                Me.m_AssignmentID = MyReader.Item("AssignmentID")
            End If
            If IsDBNull(MyReader.Item("AssignmentStatusID")) = False Then
                Me.m_AssignmentStatusID = MyReader.Item("AssignmentStatusID")
            End If
            If IsDBNull(MyReader.Item("StatusDate")) = False Then
                Me.m_StatusDate = MyReader.Item("StatusDate")
            End If
        End With
    End Sub

#End Region

#Region " Properties "

    Public Property AssignmentID() As String
        Get
            Return m_AssignmentID
        End Get
        Set(ByVal Value As String)
            m_AssignmentID = Value
        End Set
    End Property

    Public Property AssignmentStatusID() As Integer
        Get
            Return m_AssignmentStatusID
        End Get
        Set(ByVal Value As Integer)
            m_AssignmentStatusID = Value
        End Set
    End Property

    Public Property StatusDate() As Date
        Get
            Return m_StatusDate
        End Get
        Set(ByVal Value As Date)
            m_StatusDate = Value
        End Set
    End Property

    Public Property IsActive() As Boolean
        Get
            Return m_IsActive
        End Get
        Set(ByVal Value As Boolean)
            m_IsActive = Value
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' A theDBType of "Client" reads the Local database; any other value reads the Server one.
    ''' </summary>
    Public Shared Function getAllStatuses_Assignment(ByVal AssignmentID As String, ByVal theDBType As String) As AssignmentStatusCollection
        Return AssignmentStatusDB.getAllStatuses_Assignment(AssignmentID, theDBType)
    End Function

    ''' <summary>
    ''' Local lookup; getActiveStatusServer below does the same on the Server database.
    ''' </summary>
    Public Shared Function getActiveStatus(ByVal AssignmentID As String) As AssignmentStatus
        Return AssignmentStatusDB.getActiveStatus(AssignmentID)
    End Function

    Public Shared Function getActiveStatusServer(ByVal AssignmentID As String) As AssignmentStatus
        Return AssignmentStatusDB.getActiveStatusServer(AssignmentID)
    End Function

    ''' <summary>
    ''' Runs AssignmentStatusDB.updateStatus, which changes the status on the Local database in two
    ''' separate steps.
    ''' </summary>
    Public Shared Sub updateStatus(ByVal AssignmentID As String, _
                                         ByVal theStatusID As Integer, _
                                         ByVal oldStatusID As Integer, _
                                         ByVal theDate As Date, ByVal Active As Boolean)

        AssignmentStatusDB.updateStatus(AssignmentID, theStatusID, oldStatusID, theDate, True)

    End Sub


#End Region

End Class
