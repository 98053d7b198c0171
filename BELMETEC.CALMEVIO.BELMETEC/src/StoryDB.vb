' Loads story records from the local database. getAllStorys returns every row of qryGetAllStorys
' as Story objects in an ArrayList, and GetStoryType fetches a single Story by ID. Each method
' opens its own connection and closes it in Finally once the connection is open.
Imports System.Data.OleDb

Public Class StoryDB
    Inherits DataAccess

    Public Shared Function getAllStorys() As ArrayList
        Dim MyReturnArrayList As New ArrayList
        Dim MyCommand As OleDbCommand
        Dim MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Try

        MyCommand = New OleDbCommand("qryGetAllStorys", MyDBConnection)
        ' TableDirect reads the named table or saved query as a whole, so no parameters are
        ' passed.
        MyCommand.CommandType = CommandType.TableDirect
        Dim dr As OleDbDataReader = MyCommand.ExecuteReader()

        Dim mystorytype As New Story
        Do While dr.Read()
            mystorytype = New Story
            With mystorytype
                If Not IsDBNull(dr("StoryID")) Then .StoryID = dr("StoryID")
                If Not IsDBNull(dr("StoryType")) Then .StoryType = dr("StoryType")
            End With
            MyReturnArrayList.Add(mystorytype)
        Loop
        dr.Close()
        Finally
        MyDBConnection.Close()
        End Try
        Return MyReturnArrayList
    End Function


    Public Shared Function GetStoryType(ByVal StoryID As Integer) As Story
        ' IDs 0 and 1 are both served by story 2, so GetStoryType(1) looks up StoryID 2.
        If StoryID = 0 Or StoryID = 1 Then StoryID = 2
        Dim MyReturnArrayList As New ArrayList
        Dim MyStory As New Story
        Dim MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Try
        Dim MyCommand As New OleDbCommand("qryGetStoryType", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure
        Dim MyStoryID As New OleDbParameter
        MyStoryID.ParameterName = "StoryID"
        MyStoryID.Value = StoryID
        MyCommand.Parameters.Add(MyStoryID)
        Dim dr As OleDbDataReader = MyCommand.ExecuteReader()
        ' Each row overwrites the same Story, so the last row wins; with no rows the caller gets
        ' the Story as its constructor left it.
        Do While dr.Read()
            With MyStory
                If Not IsDBNull(dr("StoryID")) Then .StoryID = dr("StoryID")
                If Not IsDBNull(dr("StoryType")) Then .StoryType = dr("StoryType")
            End With
        Loop
        dr.Close()
        Finally
            MyDBConnection.Close()
        End Try
        Return MyStory
    End Function
End Class
