' Reads structure uses from the local database through three saved queries: all uses for a stories
' ID, one use by its ID, and the ID of a named use for a stories ID. Each method opens its own
' connection and closes it in Finally once it is open. Non-null columns are copied into
' StructureUse objects or an Integer.
Imports System.Data.OleDb

Public Class StructureUseDB
    Inherits DataAccess

    Public Shared Function getStructureUse(ByVal StoriesID As Integer) As ArrayList
        Dim MyReturnStructureUse As New ArrayList
        Dim MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        ' Open comes before Try, so a failed Open throws without reaching Finally.
        Try
        Dim MyCommand As New OleDbCommand("qryGetStructureUseByStories", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure
        ' OleDb passes parameters by position, so the name given here does not decide which query
        ' parameter receives the value.
        Dim StoriesIDparam As New OleDbParameter
        StoriesIDparam.ParameterName = " StoriesID"
        StoriesIDparam.Value = StoriesID
        MyCommand.Parameters.Add(StoriesIDparam)
        Dim dr As OleDbDataReader = MyCommand.ExecuteReader()
        Dim MyStructureUse As New StructureUse
        Do While dr.Read()
            ' A new object per row keeps each list entry distinct.
            MyStructureUse = New StructureUse
            With MyStructureUse
                If Not IsDBNull(dr("StructureUseID")) Then .StructureUseID = dr("StructureUseID")
                If Not IsDBNull(dr("StructureUseType")) Then .StructureUseType = dr("StructureUseType")
            End With
            MyReturnStructureUse.Add(MyStructureUse)
        Loop
        dr.Close()
        Finally
        MyDBConnection.Close()
        End Try
        Return MyReturnStructureUse
    End Function

    Public Shared Function getStructureUseByID(ByVal StructureUseID As Integer) As StructureUse
        Dim MyStructureUse As New StructureUse

        Dim MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Try
        Dim MyCommand As New OleDbCommand("qryGetStructureUse", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure
        Dim StoriesIDparam As New OleDbParameter
        StoriesIDparam.ParameterName = " StructureUseID"
        StoriesIDparam.Value = StructureUseID
        MyCommand.Parameters.Add(StoriesIDparam)
        Dim dr As OleDbDataReader = MyCommand.ExecuteReader()
        Dim MyReturnStructureUse As New StructureUse
        ' Each row replaces MyStructureUse, so the last row is returned; with no rows the result
        ' is a StructureUse with ID 0 and no type text.
        Do While dr.Read()
            MyStructureUse = New StructureUse
            With MyStructureUse
                If Not IsDBNull(dr("StructureUseID")) Then .StructureUseID = dr("StructureUseID")
                If Not IsDBNull(dr("StructureUseType")) Then .StructureUseType = dr("StructureUseType")
            End With
        Loop
        dr.Close()
        Finally
        MyDBConnection.Close()
        End Try
        Return MyStructureUse
    End Function

    Public Shared Function getStructureUseID(ByVal StoriesID As Integer, ByVal Use As String) As Integer
        Dim MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Dim MyReturn As Integer
        Try
        Dim MyCommand As New OleDbCommand("qryGetUseIDByStoriesAndUse", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure

        ' StoriesID must be added before Use, matching the parameter order of
        ' qryGetUseIDByStoriesAndUse.
        Dim StoriesIDparam As New OleDbParameter
        StoriesIDparam.ParameterName = "StoriesID"
        StoriesIDparam.Value = StoriesID
        MyCommand.Parameters.Add(StoriesIDparam)

        Dim Useparam As New OleDbParameter
        Useparam.ParameterName = "Use"
        Useparam.Value = Use
        MyCommand.Parameters.Add(Useparam)

        Dim dr As OleDbDataReader = MyCommand.ExecuteReader()
        Dim MyStructureUse As New StructureUse
        ' Only the first row is read; with no row or a null ID, MyReturn keeps its default of 0,
        ' so callers receive 0 for an unknown use.
        If dr.Read() Then
            If Not IsDBNull(dr("StructureUseID")) Then MyReturn = dr("StructureUseID")
        End If
        dr.Close()
        Finally
        MyDBConnection.Close()
        End Try
        Return MyReturn
    End Function
End Class
