' Loads firm zones, each an integer ID with a text label, from the "Local" database into FirmZone
' objects. FirmZone.getAllFirmZones asks FirmZoneDB for an untyped ArrayList and copies it into a
' typed FirmZoneCollection, while FirmZoneDB.getFirmZone fetches one zone by ID. Each DB call
' opens and closes its own connection, so calls are independent.
Imports System.Data.OleDb
Public Class FirmZone


#Region "Variables"
    ''' <summary>
    ''' Zero until set, so a zone whose ID column is DBNull reads as ID 0.
    ''' </summary>
    Private m_FirmZoneID As Integer
    Private m_FirmZone As String
#End Region 'variables

#Region "Properties"
    Public Property FirmZoneID() As Integer
        Get
            Return m_FirmZoneID
        End Get
        Set(ByVal Value As Integer)
            m_FirmZoneID = Value
        End Set
    End Property

    Public Property FirmZone() As String
        Get
            Return m_FirmZone
        End Get
        Set(ByVal Value As String)
            m_FirmZone = Value
        End Set
    End Property
#End Region 'properties

#Region "Constructors"
    Public Sub New()

    End Sub
    Public Sub New(ByVal FirmZone As FirmZone)
        With FirmZone
            m_FirmZoneID = .FirmZoneID
            m_FirmZone = .FirmZone
        End With
    End Sub
#End Region 'constructors

#Region "Functions"
    Public Shared Function getAllFirmZones() As FirmZoneCollection
        Dim zones As New ArrayList
        zones = FirmZoneDB.getAllFirmZones
        Dim tmpFirmZoneCollection As New FirmZoneCollection
        Dim tmp As FirmZone
        ' The loop variable is typed FirmZone, so each ArrayList element is cast as it is read; an
        ' empty list yields an empty collection.
        For Each tmp In zones
            tmpFirmZoneCollection.add(tmp)
        Next
        Return tmpFirmZoneCollection
    End Function

#End Region 'functions

End Class

Public Class FirmZoneCollection
    Inherits CollectionBase

#Region "Functions"
    'item
    Public Function item(ByVal index As Integer) As FirmZone
        ' Casts the stored Object back to FirmZone; an index outside 0 to Count-1 throws from the
        ' inner ArrayList.
        Return CType(InnerList(index), FirmZone)
    End Function

    'functions
    Public Function add(ByVal item As FirmZone) As Integer
        Return InnerList.Add(item)
    End Function
#End Region 'functions

End Class

Public Class FirmZoneDB
    Inherits DataAccess

#Region "Functions"
    ''' <summary>
    ''' Open sits inside Try here, so Finally must check the reader, which is still Nothing if Open
    ''' or ExecuteReader throws.
    ''' </summary>
    Public Shared Function getAllFirmZones() As ArrayList
        Dim zones As New ArrayList
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        Dim MyReader As OleDbDataReader = Nothing
        Try
        MyConnection.Open()

        Dim MyCommand As New OleDbCommand("qryGetAllFirmZones", MyConnection)
        ' TableDirect passes the command text as a table name and returns all of its rows, with no
        ' parameters.
        MyCommand.CommandType = CommandType.TableDirect

        MyReader = MyCommand.ExecuteReader
        Dim zone As New FirmZone
        While MyReader.Read() = True
            ' A fresh instance per row keeps each list entry separate; reusing one object would
            ' leave every entry pointing at the last row.
            zone = New FirmZone
            With zone
                If Not IsDBNull(MyReader("FirmZoneID")) Then .FirmZoneID = MyReader("FirmZoneID")
                If Not IsDBNull(MyReader("FirmZone")) Then .FirmZone = MyReader("FirmZone")
            End With
            zones.Add(zone)
        End While
        Finally
            If MyReader IsNot Nothing Then MyReader.Close()
            MyConnection.Close()
        End Try
        Return zones
    End Function

    ''' <summary>
    ''' Returns an empty FirmZone (ID 0, label Nothing) when no row matches. With several matches
    ''' the last row read is returned, since each loop pass makes a new instance.
    ''' </summary>
    Public Shared Function getFirmZone(ByVal FirmZoneID As Integer) As FirmZone
        Dim zone As New FirmZone
        Dim MyConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
        Dim MyReader As OleDbDataReader = Nothing
        Dim FirmZoneTmp As New FirmZone
        Try
        MyConnection.Open()

        Dim MyCommand As New OleDbCommand("qryGetFirmZone", MyConnection)
        MyCommand.CommandType = CommandType.StoredProcedure


        Dim parameter As OleDbParameter
        'FirmZoneID
        parameter = New OleDbParameter
        parameter.ParameterName = "FirmZoneID"
        parameter.Value = FirmZoneID
        MyCommand.Parameters.Add(parameter)

        MyReader = MyCommand.ExecuteReader()

        While MyReader.Read()
            FirmZoneTmp = New FirmZone
            With FirmZoneTmp
                If Not IsDBNull(MyReader("FirmZoneID")) Then .FirmZoneID = MyReader("FirmZoneID")
                If Not IsDBNull(MyReader("FirmZone")) Then .FirmZone = MyReader("FirmZone")
            End With
        End While
        Finally
            If MyReader IsNot Nothing Then MyReader.Close()
            MyConnection.Close()
        End Try
        Return FirmZoneTmp
    End Function
#End Region 'functions

End Class
