''' <summary>
''' Holds the minimum and maximum longitude and latitude for a state and loads them through
''' LongLatDB. getLongLats copies the record LongLatDB returns into a new LongLat, so callers never
''' share the instance LongLatDB built.
''' </summary>
Public Class LongLat
    Private m_LongMax As Double
    Private m_LongMin As Double
    Private m_LatMax As Double
    Private m_LatMin As Double

    Public Property LongMax() As Double
        Get
            Return m_LongMax
        End Get
        Set(ByVal Value As Double)
            m_LongMax = Value
        End Set
    End Property

    Public Property LongMin() As Double
        Get
            Return m_LongMin
        End Get
        Set(ByVal Value As Double)
            m_LongMin = Value
        End Set
    End Property

    Public Property LatMax() As Double
        Get
            Return m_LatMax
        End Get
        Set(ByVal Value As Double)
            m_LatMax = Value
        End Set
    End Property

    Public Property LatMin() As Double
        Get
            Return m_LatMin
        End Get
        Set(ByVal Value As Double)
            m_LatMin = Value
        End Set
    End Property

    Sub New()

    End Sub

    ''' <summary>
    ''' Copy constructor used by getLongLats; all four values are Doubles, so the copy is fully
    ''' independent of its source.
    ''' </summary>
    Sub New(ByVal LongLat As LongLat)
        With LongLat
            m_LongMax = .LongMax
            m_LongMin = .LongMin
            m_LatMax = .LatMax
            m_LatMin = .LatMin
        End With
    End Sub

#Region " Get Methods "

    ''' <summary>
    ''' A Nothing result from LongLatDB would throw inside the copy constructor.
    ''' </summary>
    Public Shared Function getLongLats(ByVal StateID As Integer) As LongLat
        Dim theLongLat As New LongLat(LongLatDB.getLongLats(StateID))

        Return theLongLat
    End Function

#End Region

End Class
