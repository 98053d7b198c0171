' Moves damage entries between Jet databases and the rest of the program. DamageItem carries one
' entry's ID, name, sort order, multiplier and damaged percentage, and its shared methods forward
' to DamageItemDB. DamageItemDB opens a new OleDb connection on every call, runs a saved Access
' query, copies each non-null column onto a new DamageItem and closes the connection in a Finally
' block. Most calls use the local database, but insertDamageItemOnServer and
' getDamageItems_AssessmentIDFromServer use the server connection string with the same query
' names. DamageItemCollection is the typed list that several readers return.
Imports System.Data.OleDb

Public Class DamageItem
    Private m_DamageID As Integer
    Public Property DamageID() As Integer
        Set(ByVal Value As Integer)
            m_DamageID = Value
        End Set
        Get
            Return m_DamageID
        End Get
    End Property

    Private m_Damage As String
    Public Property Damage() As String
        Set(ByVal Value As String)
            m_Damage = Value
        End Set
        Get
            Return m_Damage
        End Get
    End Property

    Private m_SortOrder As Integer
    Public Property SortOrder() As Integer
        Set(ByVal Value As Integer)
            m_SortOrder = Value
        End Set
        Get
            Return m_SortOrder
        End Get
    End Property

    ''' <summary>
    ''' Filled from the Percentage column by getDamageItemByTypeID but from the PercentMultiplier
    ''' column by getDamageItemByGroupID.
    ''' </summary>
    Private m_PercentMultiplier As Double
    Public Property PercentMultiplier() As Double
        Set(ByVal Value As Double)
            m_PercentMultiplier = Value
        End Set
        Get
            Return m_PercentMultiplier
        End Get
    End Property

    ''' <summary>
    ''' Filled from PercentDamaged in getDamagePercent and from PercentDamage in the assessment
    ''' readers; insertDamageItemOnServer sends this value as the PercentDamage parameter.
    ''' </summary>
    Private m_percentDamaged As Double
    Public Property percentDamaged() As Double
        Set(ByVal Value As Double)
            m_percentDamaged = Value
        End Set
        Get
            Return m_percentDamaged
        End Get
    End Property

    ''' <summary>
    ''' The flag is stored as a Boolean behind a Double property. Setting any nonzero value, e.g.
    ''' 0.5, stores True, and reading it back converts through VB's numeric True, giving -1, or 0
    ''' for False.
    ''' </summary>
    Private m_KeepZero As Boolean
    Public Property KeepZero() As Double
        Set(ByVal Value As Double)
            m_KeepZero = Not (Value = 0)
        End Set
        Get
            Return m_KeepZero
        End Get
    End Property


    ''' <summary>
    ''' Leaves every field at its default: 0, Nothing and False.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies the five data fields of another item; KeepZero is not copied and stays False on the
    ''' new instance.
    ''' </summary>
    Public Sub New(ByVal DamageItem As DamageItem)
        With DamageItem
            m_DamageID = .DamageID
            m_Damage = .Damage
            m_SortOrder = .SortOrder
            m_PercentMultiplier = .PercentMultiplier
            m_percentDamaged = .percentDamaged
        End With
    End Sub

    ''' <summary>
    ''' The shared members below carry no logic of their own and forward to DamageItemDB, so callers
    ''' can work through DamageItem alone.
    ''' </summary>
    Public Shared Sub deleteAssessment_Damage(ByVal AssessmentID As String)
        DamageItemDB.DeleteAssessment_Damage(AssessmentID)
    End Sub

    Public Shared Sub updAssessment_Damage(ByVal AssessmentID As String, ByVal DamageID As Integer, ByVal PercentDamage As Double)
        DamageItemDB.updAssessment_Damage(AssessmentID, DamageID, PercentDamage)
    End Sub

    Public Shared Function getDamageID_DamageName(ByVal DamageName As String) As DamageItem
        getDamageID_DamageName = DamageItemDB.getDamageID_DamageName(DamageName)
    End Function


    ''' <summary>
    ''' The empty collection created first is replaced by the one DamageItemDB returns.
    ''' </summary>
    Public Shared Function getDamageItemByTypeID(ByVal TypeID As Integer) As DamageItemCollection
        getDamageItemByTypeID = New DamageItemCollection
        getDamageItemByTypeID = DamageItemDB.getDamageItemByTypeID(TypeID)
    End Function

    Public Shared Function getDamageID(ByVal DamageName As String) As DamageItem
        getDamageID = New DamageItem
        getDamageID = DamageItemDB.getDamageID(DamageName)
    End Function

    Public Shared Function getDamagePercent(ByVal RecordID As Integer, ByVal DamageID As Integer) As DamageItem
        getDamagePercent = New DamageItem
        getDamagePercent = DamageItemDB.getDamagePercent(RecordID, DamageID)
    End Function

    Public Shared Function getDamageItemByGroupID(ByVal GroupID As Integer) As DamageItemCollection
        getDamageItemByGroupID = New DamageItemCollection
        getDamageItemByGroupID = DamageItemDB.getDamageItemByGroupID(GroupID)
    End Function

    Public Shared Function getDamageItems_AssessmentID(ByVal AssessmentID As String) As ArrayList
        getDamageItems_AssessmentID = New ArrayList
        getDamageItems_AssessmentID = DamageItemDB.getDamageItems_AssessmentID(AssessmentID)
    End Function

End Class

''' <summary>
''' Typed wrapper over CollectionBase: item casts the stored element back to DamageItem, and add
''' returns the zero-based index from InnerList.Add.
''' </summary>
Public Class DamageItemCollection
    Inherits CollectionBase
    Public Function item(ByVal index As Integer) As DamageItem
        Return CType(InnerList.Item(index), DamageItem)
    End Function

    Public Function add(ByVal item As DamageItem) As Integer
        Return InnerList.Add(item)
    End Function
End Class

''' <summary>
''' Every method builds its command the same way. OleDb binds parameters by position, not by
''' ParameterName, so the Add order must match the order in which the saved query declares them.
''' </summary>
Public Class DamageItemDB
    Inherits DataAccess

    Public Shared Function getDamageItemByTypeID(ByVal TypeID As Integer) As DamageItemCollection
        getDamageItemByTypeID = New DamageItemCollection

        ' The connection is opened before the Try, so if Open throws there is nothing to close and
        ' the exception goes straight to the caller.
        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryGetDamageItemsByTypeID", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_DamageTypeID As New OleDbParameter
        p_DamageTypeID.ParameterName = "TypeID"
        p_DamageTypeID.Value = TypeID
        myCommand.Parameters.Add(p_DamageTypeID)

        Dim reader As OleDbDataReader = myCommand.ExecuteReader()
        ' Each row gets its own new item, so the collection holds one entry per returned row, in
        ' the order the query returns them.
        Do While reader.Read()
            ' Declared As Object, so the property sets in the With block are late-bound and each
            ' reader value is converted to the property's type at run time.
            Dim DamageItem As Object = New DamageItem
            With DamageItem
                If Not IsDBNull(reader.Item("DamageID")) Then .DamageID = reader.Item("DamageID")
                If Not IsDBNull(reader.Item("Damage")) Then .Damage = reader.Item("Damage")
                If Not IsDBNull(reader.Item("SortOrder")) Then .SortOrder = reader.Item("SortOrder")
                ' The Percentage column feeds PercentMultiplier here, while percentDamaged and
                ' KeepZero keep their defaults.
                If Not IsDBNull(reader.Item("Percentage")) Then .PercentMultiplier = reader.Item("Percentage")
            End With
            getDamageItemByTypeID.add(DamageItem)
        Loop
        reader.Close()
        Finally
        myConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads every returned row into one item, so with several matches the last row wins. With no
    ''' match the item comes back with DamageID 0 and Damage Nothing.
    ''' </summary>
    Public Shared Function getDamageID_DamageName(ByVal DamageName As String) As DamageItem
        getDamageID_DamageName = New DamageItem

        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryGetDamageID_DamageName", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_DamageName As New OleDbParameter
        p_DamageName.ParameterName = "DamageName"
        p_DamageName.Value = DamageName
        myCommand.Parameters.Add(p_DamageName)

        Dim reader As OleDbDataReader = myCommand.ExecuteReader()
        Dim DamageItem As New DamageItem
        ' There is no exit after a match, so the loop keeps reading and later rows overwrite
        ' earlier ones.
        Do While reader.Read()
            With DamageItem
                If Not IsDBNull(reader.Item("DamageID")) Then .DamageID = reader.Item("DamageID")
                If Not IsDBNull(reader.Item("Damage")) Then .Damage = reader.Item("Damage")
            End With
        Loop
        reader.Close()
        ' The result is assigned inside the Try, so if the query fails the exception propagates
        ' after the Finally has closed the connection.
        getDamageID_DamageName = DamageItem
        Finally
        myConnection.Close()
        End Try


    End Function

    ''' <summary>
    ''' Runs qryAddAssessment_Damage with AssessmentID, DamageID and PercentDamage in that order.
    ''' ExecuteReader only executes the query, and the reader is closed without being read.
    ''' </summary>
    Public Shared Sub updAssessment_Damage(ByVal AssessmentID As String, ByVal DamageID As Integer, ByVal PercentDamage As Double)

        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryAddAssessment_Damage", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        myCommand.Parameters.Add(p_AssessmentID)

        Dim p_DamageID As New OleDbParameter
        p_DamageID.ParameterName = "DamageID"
        p_DamageID.Value = DamageID
        myCommand.Parameters.Add(p_DamageID)

        Dim p_PercentDamage As New OleDbParameter
        p_PercentDamage.ParameterName = "PercentDamage"
        p_PercentDamage.Value = PercentDamage
        myCommand.Parameters.Add(p_PercentDamage)

        Dim reader As OleDbDataReader = myCommand.ExecuteReader()

        Dim DamageItem As New Refinement
        reader.Close()
        Finally
        myConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same query as getDamageID_DamageName but reads only the first row, so with
    ''' duplicate names the first match wins instead of the last.
    ''' </summary>
    Public Shared Function getDamageID(ByVal DamageName As String) As DamageItem
        getDamageID = New DamageItem

        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryGetDamageID_DamageName", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_DamageName As New OleDbParameter
        p_DamageName.ParameterName = "DamageName"
        p_DamageName.Value = DamageName
        myCommand.Parameters.Add(p_DamageName)

        Dim reader As OleDbDataReader = myCommand.ExecuteReader()
        Dim DamageItem As New DamageItem
        If reader.Read() Then
            With DamageItem
                If Not IsDBNull(reader.Item("DamageID")) Then .DamageID = reader.Item("DamageID")
                If Not IsDBNull(reader.Item("Damage")) Then .Damage = reader.Item("Damage")
            End With
        End If
        reader.Close()
        getDamageID = DamageItem
        Finally
        myConnection.Close()
        End Try


    End Function
    ''' <summary>
    ''' Looks up the damaged percentage for one record and damage ID. Every row overwrites the same
    ''' item, so the last value wins, and an empty result leaves percentDamaged at 0. Only
    ''' percentDamaged is filled, while DamageID and Damage stay unset.
    ''' </summary>
    Public Shared Function getDamagePercent(ByVal RecordID As Integer, ByVal DamageID As Integer) As DamageItem
        getDamagePercent = New DamageItem
        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryGetDamagePercent", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_RecordID As New OleDbParameter
        p_RecordID.ParameterName = "RecordID"
        p_RecordID.Value = RecordID
        myCommand.Parameters.Add(p_RecordID)
        Dim p_DamageID As New OleDbParameter
        p_DamageID.ParameterName = "DamageID"
        p_DamageID.Value = DamageID
        myCommand.Parameters.Add(p_DamageID)

        Dim reader As OleDbDataReader = myCommand.ExecuteReader()
        Dim DamageItem As Object = New DamageItem
        Do While reader.Read()
            With DamageItem
                If Not IsDBNull(reader.Item("PercentDamaged")) Then .PercentDamaged = reader.Item("PercentDamaged")
            End With
        Loop
        reader.Close()
        getDamagePercent = DamageItem
        Finally
        myConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Removes the damage rows tied to an assessment through qryDelAssessment_Damage; the reader is
    ''' opened only to execute the query and is closed unread.
    ''' </summary>
    Public Shared Sub DeleteAssessment_Damage(ByVal AssessmentID As String)

        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryDelAssessment_Damage", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        myCommand.Parameters.Add(p_AssessmentID)
        Dim reader As OleDbDataReader = myCommand.ExecuteReader()

        reader.Close()
        Finally
        myConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Unlike getDamageItemByTypeID, this method takes the multiplier from a column named
    ''' PercentMultiplier and does not read SortOrder.
    ''' </summary>
    Public Shared Function getDamageItemByGroupID(ByVal GroupID As Integer) As DamageItemCollection
        getDamageItemByGroupID = New DamageItemCollection

        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryGetDamageItemByGroupID", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_DamageGroupID As New OleDbParameter
        p_DamageGroupID.ParameterName = "GroupID"
        p_DamageGroupID.Value = GroupID
        myCommand.Parameters.Add(p_DamageGroupID)

        Dim reader As OleDbDataReader = myCommand.ExecuteReader()
        Do While reader.Read()
            Dim DamageItem As Object = New DamageItem
            With DamageItem
                If Not IsDBNull(reader.Item("DamageID")) Then .DamageID = reader.Item("DamageID")
                If Not IsDBNull(reader.Item("Damage")) Then .Damage = reader.Item("Damage")
                If Not IsDBNull(reader.Item("PercentMultiplier")) Then .PercentMultiplier = reader.Item("PercentMultiplier")
            End With
            getDamageItemByGroupID.add(DamageItem)
        Loop
        reader.Close()
        Finally
        myConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns a plain ArrayList rather than a DamageItemCollection, so callers must cast each
    ''' element. An assessment with no rows yields an empty list, not Nothing.
    ''' </summary>
    Public Shared Function getDamageItems_AssessmentID(ByVal AssessmentID As String) As ArrayList
        getDamageItems_AssessmentID = New ArrayList

        Dim myConnection As New OleDbConnection(ConnectionString("Local"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryGetDamageItem_AssessmentID", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        myCommand.Parameters.Add(p_AssessmentID)

        Dim reader As OleDbDataReader = myCommand.ExecuteReader()
        Do While reader.Read()
            Dim DamageItem As Object = New DamageItem
            With DamageItem
                If Not IsDBNull(reader.Item("DamageID")) Then .DamageID = reader.Item("DamageID")
                If Not IsDBNull(reader.Item("Damage")) Then .Damage = reader.Item("Damage")
                ' The assessment query's column is PercentDamage, while getDamagePercent reads
                ' PercentDamaged; both end up in percentDamaged.
                If Not IsDBNull(reader.Item("PercentDamage")) Then .PercentDamaged = reader.Item("PercentDamage")
            End With
            getDamageItems_AssessmentID.Add(DamageItem)
        Loop
        reader.Close()
        Finally
        myConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Writes one item to the server database with the same add query and parameter order as
    ''' updAssessment_Damage, taking DamageID and percentDamaged from the item; the item's other
    ''' fields are not sent.
    ''' </summary>
    Public Shared Sub insertDamageItemOnServer( _
        ByVal TheDamageItem As DamageItem, _
        ByVal AssessmentID As String)
        ' ConnectionString("Server") resolves through DataAccess.getServerConnectionString, so the
        ' target file depends on the stored database info rather than on the local data path.
        Dim cn As New OleDbConnection(ConnectionString("Server"))
        cn.Open()
        Try
        Dim cmd As New OleDbCommand("qryAddAssessment_Damage", cn)
        cmd.CommandType = CommandType.StoredProcedure
        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        cmd.Parameters.Add(p_AssessmentID)
        Dim p_DamageID As New OleDbParameter
        p_DamageID.ParameterName = "DamageID"
        p_DamageID.Value = TheDamageItem.DamageID
        cmd.Parameters.Add(p_DamageID)
        Dim p_PercentDamage As New OleDbParameter
        p_PercentDamage.ParameterName = "PercentDamage"
        p_PercentDamage.Value = TheDamageItem.percentDamaged
        cmd.Parameters.Add(p_PercentDamage)
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        rdr.Close()
        Finally
        cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Server-side counterpart of getDamageItems_AssessmentID: it uses the same query and column
    ''' mapping, but connects with the Server string and returns a typed DamageItemCollection.
    ''' </summary>
    Public Shared Function getDamageItems_AssessmentIDFromServer(ByVal AssessmentID As String) As DamageItemCollection

        getDamageItems_AssessmentIDFromServer = New DamageItemCollection

        Dim myConnection As New OleDbConnection(ConnectionString("Server"))
        myConnection.Open()
        Try
        Dim myCommand As New OleDbCommand("qryGetDamageItem_AssessmentID", myConnection)
        myCommand.CommandType = CommandType.StoredProcedure
        Dim p_AssessmentID As New OleDbParameter
        p_AssessmentID.ParameterName = "AssessmentID"
        p_AssessmentID.Value = AssessmentID
        myCommand.Parameters.Add(p_AssessmentID)

        Dim reader As OleDbDataReader = myCommand.ExecuteReader()
        Do While reader.Read()
            Dim DamageItem As Object = New DamageItem
            With DamageItem
                If Not IsDBNull(reader.Item("DamageID")) Then .DamageID = reader.Item("DamageID")
                If Not IsDBNull(reader.Item("Damage")) Then .Damage = reader.Item("Damage")
                If Not IsDBNull(reader.Item("PercentDamage")) Then .PercentDamaged = reader.Item("PercentDamage")
            End With
            getDamageItems_AssessmentIDFromServer.add(DamageItem)
        Loop
        reader.Close()
        Finally
        myConnection.Close()
        End Try

    End Function

End Class
