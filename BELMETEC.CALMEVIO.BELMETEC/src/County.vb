''' <summary>
''' Holds a county's integer ID, its name and its state's ID, and is marked Serializable so .NET
''' serialization can store or pass instances. Objects are created empty, copied from another
''' County, or loaded by ID. The shared methods pass lookups by ID, by name, by name and state, or
''' by state straight to CountyDB.
''' </summary>
<Serializable()> _
Public Class County

#Region " Member Variables "

    Private m_CountyID As Integer
    Private m_County As String
    Private m_StateID As Integer

#End Region

#Region " Constructors "

    Public Sub New()

    End Sub

    Public Sub New(ByVal County As County)

        With County
            Me.CountyID = .CountyID
            Me.County = .County
            Me.StateID = .StateID
        End With

    End Sub

    ''' <summary>
    ''' A constructor cannot replace itself with the object CountyDB returns, so the three values
    ''' are copied into this instance's fields. The County created on the declaration line is
    ''' discarded when the lookup result is assigned.
    ''' </summary>
    Public Sub New(ByVal CountyID As Integer)

        Dim tmpCounty As New County
        tmpCounty = CountyDB.getCounty(CountyID)
        With tmpCounty
            m_CountyID = .CountyID
            m_County = .County
            m_StateID = .StateID
        End With


    End Sub

#End Region

#Region " Properties "

    Public Property CountyID() As Integer
        Get
            Return m_CountyID
        End Get
        Set(ByVal Value As Integer)
            m_CountyID = Value
        End Set
    End Property

    Public Property County() As String
        Get
            Return m_County
        End Get
        Set(ByVal Value As String)
            m_County = Value
        End Set
    End Property

    Public Property StateID() As Integer
        Get
            Return m_StateID
        End Get
        Set(ByVal Value As Integer)
            m_StateID = Value
        End Set
    End Property

#End Region

#Region " Methods "

    Public Shared Function getCountyID_StateID(ByVal theStateID As Integer, ByVal CountyName As String) As Integer
        Return CountyDB.getCountyID_StateID(theStateID, CountyName)
    End Function

    Public Shared Function getCountyByStateID(ByVal StateID As Integer) As CountyCollection
        Return CountyDB.getCountyByStateID(StateID)
    End Function

    ''' <summary>
    ''' Passes the CountyDB result through the copy constructor, so the caller gets a separate
    ''' object. If CountyDB returns Nothing, reading its members inside the copy constructor's With
    ''' block throws NullReferenceException. The two methods below work the same way.
    ''' </summary>
    Public Shared Function getCounty(ByVal CountyID As Integer) As County
        Return New County(CountyDB.getCounty(CountyID))
    End Function

    Public Shared Function getCountyByCountyName(ByVal CountyName As String) As County
        Return New County(CountyDB.getCountyByCountyName(CountyName))
    End Function

    Public Shared Function getCountyByCountyNameAndState(ByVal theCounty As String, ByVal theState As String) As County
        Return New County(CountyDB.getCountyByCountyNameAndState(theCounty, theState))
    End Function

    Public Shared Function getAllCounties() As CountyCollection
        Return CountyDB.getAllCounties()
    End Function


#End Region

End Class
