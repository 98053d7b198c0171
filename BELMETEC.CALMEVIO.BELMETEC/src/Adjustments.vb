' Holds one adjustments record for a property: two string keys and eight integer IDs, exposed as
' plain get/set properties over private fields. An instance is made empty, copied from another
' instance, or filled from the current row of an OleDb data reader. The two shared lookups ask
' AdjustmentsDB for the record by property ID, from the local or the server database, and return a
' copy of what it gives back. AdjustmentsDB builds that result with the reader constructor and
' reads these properties when it writes a record.
Imports BELMETEC.CALMEVIO.DataBaseConnection
Imports System.Data.oleDB
Public Class Adjustments
    ' ****************************************************************************************
    ' Adjustments Class
    ' ****************************************************************************************
    '    ---------------------
    '          METHODS
    '    ---------------------
    '   Public Sub New()
    '   Public Sub New(ByVal Adjustments as Adjustments)
    '   Public Sub New(ByVal MyReader As OleDB.OleDBDataReader)
    '
    ' ******************************  End Declarations ***************************************

#Region "Variables"
    ''' <summary>
    ''' Integer fields start at 0 and string fields at Nothing, so a column that is DBNull or never
    ''' set shows up as 0 or Nothing; AddAdjustments sends a 0 ID as 1.
    ''' </summary>
    Private m_AdjustmentsID As String
    Private m_PropertyID As String
    Private m_FoundationID As Integer
    Private m_RoofingID As Integer
    Private m_SuperstructureID As Integer
    Private m_HVACID As Integer
    Private m_ConveyanceID As Integer
    Private m_SprinklerID As Integer
    Private m_ExteriorFinishID As Integer
    Private m_StoryID As Integer
#End Region 'of variables
#Region "Properties"

    ''' <summary>
    ''' Each property only reads or writes its backing field, with no checks, so any value,
    ''' including 0 or Nothing, is stored as given.
    ''' </summary>
    Public Property AdjustmentsID() As String
        Get
            Return m_AdjustmentsID
        End Get
        Set(ByVal Value As String)
            m_AdjustmentsID = Value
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
    Public Property FoundationID() As Integer
        Get
            Return m_FoundationID
        End Get
        Set(ByVal Value As Integer)
            m_FoundationID = Value
        End Set
    End Property
    Public Property RoofingID() As Integer
        Get
            Return m_RoofingID
        End Get
        Set(ByVal Value As Integer)
            m_RoofingID = Value
        End Set
    End Property
    Public Property SuperstructureID() As Integer
        Get
            Return m_SuperstructureID
        End Get
        Set(ByVal Value As Integer)
            m_SuperstructureID = Value
        End Set
    End Property
    Public Property HVACID() As Integer
        Get
            Return m_HVACID
        End Get
        Set(ByVal Value As Integer)
            m_HVACID = Value
        End Set
    End Property
    Public Property ConveyanceID() As Integer
        Get
            Return m_ConveyanceID
        End Get
        Set(ByVal Value As Integer)
            m_ConveyanceID = Value
        End Set
    End Property
    Public Property SprinklerID() As Integer
        Get
            Return m_SprinklerID
        End Get
        Set(ByVal Value As Integer)
            m_SprinklerID = Value
        End Set
    End Property
    Public Property ExteriorFinishID() As Integer
        Get
            Return m_ExteriorFinishID
        End Get
        Set(ByVal Value As Integer)
            m_ExteriorFinishID = Value
        End Set
    End Property
    Public Property StoryID() As Integer
        Get
            Return m_StoryID
        End Get
        Set(ByVal Value As Integer)
            m_StoryID = Value
        End Set
    End Property
#End Region 'of properties
    Public Sub New()
        'constructor
    End Sub
    ''' <summary>
    ''' Copies all ten fields one by one from the source. Integers and strings copy by value, so
    ''' later changes to the source do not reach the copy. A Nothing argument throws
    ''' NullReferenceException inside the With block.
    ''' </summary>
    Public Sub New(ByVal Adjustments As Adjustments)
        ' Call to copy constructor
        With Adjustments
            m_AdjustmentsID = .AdjustmentsID
            m_PropertyID = .PropertyID
            m_FoundationID = .FoundationID
            m_RoofingID = .RoofingID
            m_SuperstructureID = .SuperstructureID
            m_HVACID = .HVACID
            m_ExteriorFinishID = .ExteriorFinishID
            m_StoryID = .StoryID
            m_ConveyanceID = .ConveyanceID
            m_SprinklerID = .SprinklerID
        End With
    End Sub 'NEW
    ''' <summary>
    ''' Reads the reader's current row, so the caller must already have called Read and got True.
    ''' Each named column must exist in the result set, or Item throws IndexOutOfRangeException.
    ''' Values are converted implicitly to String or Integer as the field requires.
    ''' </summary>
    Public Sub New(ByVal MyReader As oleDB.OleDBDataReader)
        Dim theLienee As New Adjustments 'just for intellisense in collection
        With theLienee
            ' The DBNull check on each column leaves that field at its default, so a null
            ' FoundationID, for example, stays 0 instead of failing the conversion.
            If Not (IsDBNull(MyReader.Item("AdjustmentsID"))) Then
                m_AdjustmentsID = MyReader.Item("AdjustmentsID")
            End If
            If Not (IsDBNull(MyReader.Item("FoundationID"))) Then
                m_FoundationID = MyReader.Item("FoundationID")
            End If
            If Not (IsDBNull(MyReader.Item("RoofingID"))) Then
                m_RoofingID = MyReader.Item("RoofingID")
            End If
            If Not (IsDBNull(MyReader.Item("SuperStructureID"))) Then
                m_SuperstructureID = MyReader.Item("SuperStructureID")
            End If
            If Not (IsDBNull(MyReader.Item("HVACID"))) Then
                m_HVACID = MyReader.Item("HVACID")
            End If
            If Not (IsDBNull(MyReader.Item("ConveyanceID"))) Then
                m_ConveyanceID = MyReader.Item("ConveyanceID")
            End If
            If Not (IsDBNull(MyReader.Item("SprinklerID"))) Then
                m_SprinklerID = MyReader.Item("SprinklerID")
            End If
            If Not (IsDBNull(MyReader.Item("ExteriorFinishID"))) Then
                m_ExteriorFinishID = MyReader.Item("ExteriorFinishID")
            End If
            If Not (IsDBNull(MyReader.Item("StoryID"))) Then
                m_StoryID = MyReader.Item("StoryID")
            End If
            If Not (IsDBNull(MyReader.Item("PropertyID"))) Then
                m_PropertyID = MyReader.Item("PropertyID")
            End If
        End With
    End Sub

    ''' <summary>
    ''' The lookup already returns a new object, and the copy constructor copies it again. With no
    ''' matching row the result is an empty instance with zero IDs and Nothing keys.
    ''' </summary>
    Public Shared Function getAllAdjustmentsByPropertyID(ByVal PropertyID As String) As Adjustments

        Return New Adjustments(AdjustmentsDB.getAllAdjustmentsByPropertyID(PropertyID))

    End Function

    ''' <summary>
    ''' Same as the local lookup, but it reads through AdjustmentsDB's server query, which opens and
    ''' closes its own connection.
    ''' </summary>
    Public Shared Function getAllAdjustmentsByPropertyIDFromServer(ByVal PropertyID As String) As Adjustments

        Return New Adjustments(AdjustmentsDB.getAllAdjustmentsByPropertyIDFromServer(PropertyID))

    End Function

End Class
