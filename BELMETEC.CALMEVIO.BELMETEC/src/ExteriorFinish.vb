' Holds one exterior finish as an integer ID and a type name, and builds the full list of them.
' getAllExteriorFinishs asks ExteriorFinishDB for an ArrayList of ExteriorFinish objects and moves
' each into a typed ExteriorFinishCollection for callers to index.
Imports System.Data.OleDb

Public Class ExteriorFinish

#Region "Fields"

    Private m_ExteriorFinishID As Integer
    Private m_ExteriorFinishType As String
#End Region


#Region "Properties"

    Public Property ExteriorFinishID() As Integer
        Get
            Return m_ExteriorFinishID
        End Get
        Set(ByVal Value As Integer)
            m_ExteriorFinishID = Value
        End Set
    End Property

    Public Property ExteriorFinishType() As String
        Get
            Return m_ExteriorFinishType
        End Get
        Set(ByVal Value As String)
            m_ExteriorFinishType = Value
        End Set
    End Property

#End Region


#Region "Constructors"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies both fields from the given instance; passing Nothing throws when its members are
    ''' read.
    ''' </summary>
    Public Sub New(ByVal ExteriorFinish As ExteriorFinish)
        With ExteriorFinish
            Me.m_ExteriorFinishID = .ExteriorFinishID
            Me.m_ExteriorFinishType = .ExteriorFinishType
        End With
    End Sub

#End Region

#Region "CRUD Methods"

    Public Shared Function getAllExteriorFinishs() As ExteriorFinishCollection
        '==========================================================================================
        'Call the DB function to create the ExteriorFinish Collection
        '==========================================================================================
        Dim allExteriorFinishsArr As New ArrayList
        allExteriorFinishsArr = ExteriorFinishDB.getAllExteriorFinishs()

        '==========================================================================================
        'Convert each item in the array to a Build ExteriorFinish type, then add to the collection
        '==========================================================================================
        Dim allExteriorFinishsCol As New ExteriorFinishCollection
        Dim anExteriorFinish As ExteriorFinish
        ' The typed loop variable casts each element, so a non-ExteriorFinish element throws. An
        ' empty list gives an empty collection, and the same objects are added, not clones.
        For Each anExteriorFinish In allExteriorFinishsArr
            allExteriorFinishsCol.add(anExteriorFinish)
        Next
        Return allExteriorFinishsCol
    End Function

#End Region

End Class
