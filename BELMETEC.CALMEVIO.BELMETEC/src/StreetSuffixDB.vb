' Reads street suffixes from the local database: one by ID, all of them, or one by its text. Each
' method opens its connection inside Using, so the connection is disposed even if a query throws.
' Each runs a saved query and copies non-null columns into StreetSuffix objects, which the
' StreetSuffix class wraps for callers.
Imports System.Data.OleDb

Public Class StreetSuffixDB
    Inherits DataAccess


    Public Shared Function getStreetSuffix(ByVal StreetSuffixID As Integer) As StreetSuffix
        Using MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Dim MyCommand As New OleDbCommand("qryGetStreetSuffix", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure
        Dim MyStreetSuffixID As New OleDbParameter
        MyStreetSuffixID.ParameterName = "StreetSuffixID"
        MyStreetSuffixID.Value = StreetSuffixID
        MyCommand.Parameters.Add(MyStreetSuffixID)
        Dim dr As OleDbDataReader = MyCommand.ExecuteReader()
        Dim MyStreetSuffix As New StreetSuffix
        ' Only the first matching row is used; an unknown ID returns a StreetSuffix with ID 0 and
        ' no text.
        If dr.Read() Then
            With MyStreetSuffix
                If Not IsDBNull(dr("StreetSuffixID")) Then .StreetSuffixID = dr("StreetSuffixID")
                If Not IsDBNull(dr("StreetSuffix")) Then .StreetSuffix = dr("StreetSuffix")
            End With
        End If
        dr.Close()
        MyDBConnection.Close()
        ' Returning inside Using disposes the connection before control reaches the caller.
        Return MyStreetSuffix
        End Using
    End Function

    Public Shared Function getStreetSuffixes() As ArrayList
        Dim MyReturnArrayList As New ArrayList
        Dim MyCommand As OleDbCommand
        Using MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()

        MyCommand = New OleDbCommand("qryGetAllStreetSuffixs", MyDBConnection)
        ' TableDirect reads every row of the named query without parameters.
        MyCommand.CommandType = CommandType.TableDirect
        Dim dr As OleDbDataReader = MyCommand.ExecuteReader()

        Dim MyStreetSuffix As New StreetSuffix
        Do While dr.Read()
            ' A new object per row lets each list entry keep its own values.
            MyStreetSuffix = New StreetSuffix
            With MyStreetSuffix
                If Not IsDBNull(dr("StreetSuffixID")) Then .StreetSuffixID = dr("StreetSuffixID")
                If Not IsDBNull(dr("StreetSuffix")) Then .StreetSuffix = dr("StreetSuffix")
            End With
            MyReturnArrayList.Add(MyStreetSuffix)
        Loop
        dr.Close()
        MyDBConnection.Close()
        Return MyReturnArrayList
        End Using
    End Function
    Public Shared Function getStreetSuffix_Name(ByVal StreetSuffix As String) As StreetSuffix
        Using MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Dim MyCommand As New OleDbCommand("qryGetStreetSuffix_Name", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure
        Dim MyStreetSuffixID As New OleDbParameter
        ' Looks up by suffix text; OleDb binds the value by position, so the parameter name is
        ' only a label.
        MyStreetSuffixID.ParameterName = "StreetSuffix"
        MyStreetSuffixID.Value = StreetSuffix
        MyCommand.Parameters.Add(MyStreetSuffixID)
        Dim dr As OleDbDataReader = MyCommand.ExecuteReader()
        Dim MyStreetSuffix As New StreetSuffix
        If dr.Read() Then
            With MyStreetSuffix
                If Not IsDBNull(dr("StreetSuffixID")) Then .StreetSuffixID = dr("StreetSuffixID")
                If Not IsDBNull(dr("StreetSuffix")) Then .StreetSuffix = dr("StreetSuffix")
            End With
        Else
            ' With no match, the caller gets a placeholder instead of an empty object: the text
            ' "Not Entered" with the fixed StreetSuffixID 203. An unknown suffix therefore never
            ' comes back with ID 0 and no text.
            MyStreetSuffix.StreetSuffix = "Not Entered"
            MyStreetSuffix.StreetSuffixID = 203
        End If
        dr.Close()
        MyDBConnection.Close()
        Return MyStreetSuffix
        End Using
    End Function

End Class
