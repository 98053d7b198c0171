' Reads street suffix abbreviations from the local database with saved queries: one row by ID, one
' row by abbreviation text, or all rows. Each method opens its own connection and fills
' StreetSuffixAbb objects only from non-null columns. The reader and connection are closed in
' Finally, so they are released even when a read throws. The reader starts as Nothing so Finally
' can tell whether ExecuteReader ran.
Imports System.Data.OleDb

Public Class StreetSuffixAbbDB
    Inherits DataAccess


    Public Shared Function getStreetSuffixAbb(ByVal StreetSuffixAbbID As Integer) As StreetSuffixAbb
        Dim MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Dim dr As OleDbDataReader = Nothing
        Try
        Dim MyCommand As New OleDbCommand("qryGetStreetSuffixAbb", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure
        Dim MyStreetSuffixID As New OleDbParameter
        MyStreetSuffixID.ParameterName = "StreetSuffixAbbID"
        MyStreetSuffixID.Value = StreetSuffixAbbID
        MyCommand.Parameters.Add(MyStreetSuffixID)
        dr = MyCommand.ExecuteReader()
        Dim MyStreetSuffixAbb As New StreetSuffixAbb
        ' Only the first row is read; if none match, the caller gets a StreetSuffixAbb with both
        ' IDs 0 and no text, not Nothing.
        If dr.Read() Then
            With MyStreetSuffixAbb
                If Not IsDBNull(dr("StreetSuffixAbbID")) Then .StreetSuffixAbbID = dr("StreetSuffixAbbID")
                If Not IsDBNull(dr("StreetSuffixAbb")) Then .StreetSuffixAbb = dr("StreetSuffixAbb")
                If Not IsDBNull(dr("StreetSuffixID")) Then .StreetSuffixID = dr("StreetSuffixID")
            End With
        End If
        ' Returning from inside Try still runs Finally, so the reader and connection close before
        ' the caller gets the object.
        Return MyStreetSuffixAbb
        Finally
            If dr IsNot Nothing Then dr.Close()
            MyDBConnection.Close()
        End Try
    End Function

    Public Shared Function getStreetSuffixAbbByAdd(ByVal TheName As String) As StreetSuffixAbb
        Dim MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Dim dr As OleDbDataReader = Nothing
        Try
        ' Matches on the abbreviation text passed in TheName, which OleDb binds by position as the
        ' query's only parameter.
        Dim MyCommand As New OleDbCommand("qryGetStreetSuffixAbbByAbb", MyDBConnection)
        MyCommand.CommandType = CommandType.StoredProcedure
        Dim MyStreetSuffixID As New OleDbParameter
        MyStreetSuffixID.ParameterName = "TheAbb"
        MyStreetSuffixID.Value = TheName
        MyCommand.Parameters.Add(MyStreetSuffixID)
        dr = MyCommand.ExecuteReader()
        Dim MyStreetSuffixAbb As New StreetSuffixAbb
        ' Same first-row rule as the lookup by ID: an unknown abbreviation returns an object whose
        ' IDs are 0.
        If dr.Read() Then
            With MyStreetSuffixAbb
                If Not IsDBNull(dr("StreetSuffixAbbID")) Then .StreetSuffixAbbID = dr("StreetSuffixAbbID")
                If Not IsDBNull(dr("StreetSuffixAbb")) Then .StreetSuffixAbb = dr("StreetSuffixAbb")
                If Not IsDBNull(dr("StreetSuffixID")) Then .StreetSuffixID = dr("StreetSuffixID")
            End With
        End If
        Return MyStreetSuffixAbb
        Finally
            If dr IsNot Nothing Then dr.Close()
            MyDBConnection.Close()
        End Try
    End Function

    Public Shared Function getStreetSuffixesAbb() As ArrayList
        Dim MyReturnArrayList As New ArrayList
        Dim MyCommand As OleDbCommand
        Dim MyDBConnection As New OleDbConnection(ConnectionString("Local"))
        MyDBConnection.Open()
        Dim dr As OleDbDataReader = Nothing
        Try

        MyCommand = New OleDbCommand("qryGetAllStreetSuffixAbb", MyDBConnection)
        ' TableDirect reads the whole named query, so it takes no parameters.
        MyCommand.CommandType = CommandType.TableDirect
        dr = MyCommand.ExecuteReader()

        Dim MyStreetSuffixAbb As New StreetSuffixAbb
        Do While dr.Read()
            ' A fresh object per row is needed; reusing one would add the same reference many
            ' times, each showing the last row's values.
            MyStreetSuffixAbb = New StreetSuffixAbb
            With MyStreetSuffixAbb
                If Not IsDBNull(dr("StreetSuffixAbbID")) Then .StreetSuffixAbbID = dr("StreetSuffixAbbID")
                If Not IsDBNull(dr("StreetSuffixAbb")) Then .StreetSuffixAbb = dr("StreetSuffixAbb")
                If Not IsDBNull(dr("StreetSuffixID")) Then .StreetSuffixID = dr("StreetSuffixID")
            End With
            MyReturnArrayList.Add(MyStreetSuffixAbb)
        Loop
        Return MyReturnArrayList
        Finally
            If dr IsNot Nothing Then dr.Close()
            MyDBConnection.Close()
        End Try
    End Function
End Class
