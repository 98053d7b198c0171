''' <summary>
''' Holds one conveyance as an integer ID and a type name; getConveyances loads all of them through
''' ConveyanceDB.
''' </summary>
Public Class Conveyance

    Private m_ConveyanceID As Integer
    Private m_ConveyanceType As String

    ' Initial declarations
    Public Sub New()

    End Sub

    Public Sub New(ByVal Conveyance As Conveyance)
        With Conveyance
            Me.ConveyanceID = .ConveyanceID
            Me.ConveyanceType = .ConveyanceType
        End With
    End Sub

#Region " Properties "

    ' ConveyanceID
    Public Property ConveyanceID() As Integer
        Get
            Return m_ConveyanceID
        End Get
        Set(ByVal Value As Integer)
            m_ConveyanceID = Value
        End Set
    End Property

    Public Property ConveyanceType() As String
        Get
            Return m_ConveyanceType
        End Get
        Set(ByVal Value As String)
            m_ConveyanceType = Value
        End Set
    End Property

#End Region


#Region " Methods "

    ''' <summary>
    ''' ConveyanceDB hands back an untyped ArrayList. For Each casts each element to Conveyance and
    ''' adds it to a new typed collection, so both lists hold the same objects. The ArrayList
    ''' created on the declaration line is discarded when the result is assigned.
    ''' </summary>
    Public Shared Function getConveyances() As ConveyanceCollection
        Dim tempColl As New ArrayList
        tempColl = ConveyanceDB.getConveyances()

        Dim myColl As New ConveyanceCollection
        Dim myObj As Conveyance
        For Each myObj In tempColl
            myColl.add(myObj)
        Next

        Return myColl

    End Function

#End Region

End Class
