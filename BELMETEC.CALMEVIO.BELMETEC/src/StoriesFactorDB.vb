' Reads the factor rows for one story and result type from the local database. getStoryFactors
' runs the saved query qryGetStoryFactors with the two IDs, builds one StoryFactor per row and
' returns them in a StoryFactorCollection. That collection is a typed list over CollectionBase,
' which StoryFactor.getStoryFactors also returns.
Imports System.Data.OleDb

Public Class StoryFactorCollection
    Inherits CollectionBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Function item(ByVal index As Integer) As StoryFactor
        ' Casts the stored Object back to StoryFactor; an index outside 0 to Count-1 throws
        ' ArgumentOutOfRangeException.
        Return CType(MyBase.InnerList.Item(index), StoryFactor)
    End Function

    Public Function add(ByVal item As StoryFactor) As Integer
        Return MyBase.InnerList.Add(item)
    End Function
End Class

Public Class StoryFactorDB
    Inherits DataAccess


    Public Shared Function getStoryFactors(ByVal StoryID As Integer, ByVal selectedResType As Integer) As StoryFactorCollection

        Dim MyReturnStoryFactoring As New StoryFactorCollection
        Using MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Dim MyCommand As New OleDbCommand("qryGetStoryFactors", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure
        ' OleDb binds parameters by position, not by name, so StoryID must be added before
        ' selectedResType to match the query's order.
        Dim paramStoryID As New OleDbParameter
        paramStoryID.ParameterName = "StoryID"
        paramStoryID.Value = StoryID
        MyCommand.Parameters.Add(paramStoryID)
        Dim paramSelectedResType As New OleDbParameter
        paramSelectedResType.ParameterName = "selectedResType"
        paramSelectedResType.Value = selectedResType
        MyCommand.Parameters.Add(paramSelectedResType)

        Using dr As OleDbDataReader = MyCommand.ExecuteReader()
        Do While dr.Read()
            Dim MyStoryFactor As New StoryFactor
            With MyStoryFactor
                ' A null column leaves that property at its default instead of failing the
                ' conversion from the reader's Object.
                If Not IsDBNull(dr("StoryID")) Then .StoryID = dr("StoryID")
                If Not IsDBNull(dr("Percentage")) Then .Percentage = dr("Percentage")
                If Not IsDBNull(dr("DamageID")) Then .DamageID = dr("DamageID")
                If Not IsDBNull(dr("Damage")) Then .Damage = dr("Damage")
            End With
            MyReturnStoryFactoring.add(MyStoryFactor)
        Loop
        dr.Close()
        End Using
        MyDBConnection.Close()
        End Using
        Return MyReturnStoryFactoring
    End Function
End Class
