' Loads damage types from the local Jet database and exposes them as DamageType objects.
' DamageType's shared methods and its ID constructor call DamageTypeDB, which runs saved queries
' and copies the DamageTypeID and DamageType columns. getDamageTypes then moves the ArrayList
' result into a typed DamageTypeCollection. StructureID is part of the class, but none of the
' readers fill it.
Imports System.Data.OleDb

Public Class DamageType
    Private m_DamageID As Integer
    Private m_DamageType As String
    Private m_StructureID As Integer

    Public Property DamageID() As Integer
        Set(ByVal Value As Integer)
            m_DamageID = Value
        End Set
        Get
            Return m_DamageID
        End Get
    End Property

    Public Property DamageType() As String
        Set(ByVal Value As String)
            m_DamageType = Value
        End Set
        Get
            Return m_DamageType
        End Get
    End Property


    Public Property StructureID() As Integer
        Set(ByVal Value As Integer)
            m_StructureID = Value
        End Set
        Get
            Return m_StructureID
        End Get
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal DamageType As DamageType)
        With DamageType
            m_DamageID = .DamageID
            m_DamageType = .DamageType
            m_StructureID = .StructureID
        End With
    End Sub

    ''' <summary>
    ''' Builds itself from the database row for the given ID, copying only DamageID and DamageType,
    ''' so StructureID stays 0. If no row matches, DamageID ends up 0.
    ''' </summary>
    Public Sub New(ByVal DamageID As Integer)
        Dim theDamageTypes As New DamageType
        theDamageTypes = DamageTypeDB.getDamageType(DamageID)
        With theDamageTypes
            m_DamageID = .DamageID
            m_DamageType = .DamageType
        End With
    End Sub

    ''' <summary>
    ''' Passes the loaded object through the copy constructor, so the caller gets a separate
    ''' instance.
    ''' </summary>
    Public Shared Function getDamageType(ByVal DamageID As Integer) As DamageType
        getDamageType = New DamageType(DamageTypeDB.getDamageType(DamageID))
    End Function


    Public Shared Function getDamageTypes() As DamageTypeCollection

        Dim DamageTypes As DamageTypeCollection = New DamageTypeCollection
        Dim theDamageTypes As New ArrayList
        theDamageTypes = DamageTypeDB.getAllDamageTypes
        ' For Each casts each ArrayList element to DamageType, so the list must hold only
        ' DamageType objects or the loop throws InvalidCastException.
        For Each DamageType As DamageType In theDamageTypes
            DamageTypes.add(DamageType)
        Next
        Return DamageTypes

    End Function

End Class

Public Class DamageTypeCollection
    Inherits CollectionBase
    Public Function item(ByVal index As Integer) As DamageType
        Return CType(InnerList.Item(index), DamageType)
    End Function

    Public Function add(ByVal item As DamageType) As Integer
        Return InnerList.Add(item)
    End Function
End Class

Public Class DamageTypeDB
    Inherits DataAccess

    ''' <summary>
    ''' Open sits inside the Try and reader starts as Nothing. The Finally therefore closes the
    ''' reader only if ExecuteReader got that far, and it always closes the connection.
    ''' </summary>
    Public Shared Function getDamageType(ByVal DamageID As Integer) As DamageType
        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        Dim reader As OleDbDataReader = Nothing
        Try
        myConnection.Open()
        Dim myCommand As New OleDbCommand("qryGetDamageType", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_DamageTypeID As New OleDbParameter
        p_DamageTypeID.ParameterName = "DamageTypeID"
        p_DamageTypeID.Value = DamageID
        myCommand.Parameters.Add(p_DamageTypeID)

        reader = myCommand.ExecuteReader()
        Dim DamageTypeItRead As New DamageType
        ' Only the first row is read; with no match the returned object keeps DamageID 0 and
        ' DamageType Nothing.
        If reader.Read() Then
            With DamageTypeItRead
                If Not IsDBNull(reader.Item("DamageTypeID")) Then .DamageID = reader.Item("DamageTypeID")
                If Not IsDBNull(reader.Item("DamageType")) Then .DamageType = reader.Item("DamageType")
            End With
        End If

        getDamageType = DamageTypeItRead
        Finally
            If Not reader Is Nothing Then reader.Close()
            myConnection.Close()
        End Try

    End Function
    Public Shared Function getAllDamageTypes() As ArrayList
        getAllDamageTypes = New ArrayList
        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryGetAllDamageTypes", myConnection)
        ' TableDirect passes the name straight to the provider as a row source to open, so no
        ' parameters are added.
        myCommand.CommandType = CommandType.TableDirect
        Dim reader As OleDbDataReader = myCommand.ExecuteReader()
        Dim DamageTypeItRead As New DamageType
        Do While reader.Read()
            ' Creating a new object for each row keeps the list entries from sharing one instance.
            DamageTypeItRead = New DamageType
            With DamageTypeItRead
                If Not IsDBNull(reader.Item("DamageTypeID")) Then .DamageID = reader.Item("DamageTypeID")
                If Not IsDBNull(reader.Item("DamageType")) Then .DamageType = reader.Item("DamageType")
                If Not IsDBNull(reader.Item("DamageType")) Then .DamageType = reader.Item("DamageType")
            End With
            getAllDamageTypes.Add(DamageTypeItRead)
        Loop
        reader.Close()
        Finally
        myConnection.Close()
        End Try
    End Function
End Class
