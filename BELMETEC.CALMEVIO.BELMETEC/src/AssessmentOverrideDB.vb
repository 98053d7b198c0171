' Runs the database actions behind assessment overrides: inserting, updating, fetching one or all
' for an assessment, and deleting one or all. Each method opens its own OleDb connection using the
' string ConnectionString gives for "Local", calls a stored query by name with parameters added in
' a fixed order, and disposes the connection through Using, so no state is shared between calls.
' Reads map each row's columns onto an AssessmentOverride and skip nulls, so those members keep
' their defaults.
Imports System.Data.OleDb
Public Class AssessmentOverrideDB
    Inherits DataAccess
    Public Shared Sub AddAssessmentOverride(ByVal AssessmentOverrideID As String, ByVal AssessmentID As String, ByVal theFieldID As Integer, ByVal oldValue As String, ByVal newValue As String, ByVal theUser As String)

        Using theConn As New OleDbConnection(ConnectionString("Local"))
        theConn.Open()
        ' OleDb binds stored-query parameters by position, not by name, so the order of the Add
        ' calls below must match the order in which the query declares them; the names only label
        ' the objects.
        Dim theCmd As New OleDbCommand("qryAddAssessmentOverride", theConn)
        theCmd.CommandType = CommandType.StoredProcedure

        Dim param1 As New OleDbParameter
        param1.ParameterName = "AssessmentOverrideID"
        param1.Value = AssessmentOverrideID
        theCmd.Parameters.Add(param1)

        Dim param2 As New OleDbParameter
        param2.ParameterName = "AssessmentID"
        param2.Value = AssessmentID
        theCmd.Parameters.Add(param2)

        Dim param3 As New OleDbParameter
        param3.ParameterName = "theFieldID"
        param3.Value = theFieldID
        theCmd.Parameters.Add(param3)

        Dim param4 As New OleDbParameter
        param4.ParameterName = "oldValue"
        param4.Value = oldValue
        theCmd.Parameters.Add(param4)

        Dim param5 As New OleDbParameter
        param5.ParameterName = "newValue"
        param5.Value = newValue
        theCmd.Parameters.Add(param5)

        Dim param6 As New OleDbParameter
        param6.ParameterName = "theUser"
        param6.Value = theUser
        theCmd.Parameters.Add(param6)

        Dim param7 As New OleDbParameter
        param7.ParameterName = "DateStamp"
        ' The timestamp is taken here, at call time, and sent as text in the current culture's
        ' date format rather than as a Date, so the stored form depends on that format.
        param7.Value = System.DateTime.Now.ToString
        theCmd.Parameters.Add(param7)

        ' ExecuteReader is used only to run the action query; no rows are read, and the reader is
        ' closed at once, before the connection.
        Dim theReader As OleDbDataReader = theCmd.ExecuteReader
        theReader.Close()
        theConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Sends new old and new values, the user and a fresh timestamp together with
    ''' AssessmentOverrideID; no assessment or field ID is passed.
    ''' </summary>
    Public Shared Sub UpdateAssessmentOverride(ByVal AssessmentOverrideID As String, ByVal oldValue As String, ByVal newValue As String, ByVal theUser As String)

        Using theConn As New OleDbConnection(ConnectionString("Local"))
        theConn.Open()
        Dim theCmd As New OleDbCommand("qryUpdateAssessmentOverride", theConn)
        theCmd.CommandType = CommandType.StoredProcedure

        Dim param4 As New OleDbParameter
        param4.ParameterName = "oldValue"
        param4.Value = oldValue
        theCmd.Parameters.Add(param4)

        Dim param5 As New OleDbParameter
        param5.ParameterName = "newValue"
        param5.Value = newValue
        theCmd.Parameters.Add(param5)

        Dim param6 As New OleDbParameter
        param6.ParameterName = "theUser"
        param6.Value = theUser
        theCmd.Parameters.Add(param6)

        Dim param7 As New OleDbParameter
        param7.ParameterName = "DateStamp"
        param7.Value = System.DateTime.Now.ToString
        theCmd.Parameters.Add(param7)

        ' The ID goes last, after the four values, so this position must stay in step with the
        ' update query's last parameter.
        Dim param1 As New OleDbParameter
        param1.ParameterName = "AssessmentOverrideID"
        param1.Value = AssessmentOverrideID
        theCmd.Parameters.Add(param1)

        Dim theReader As OleDbDataReader = theCmd.ExecuteReader
        theReader.Close()
        theConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns an AssessmentOverride even when nothing matches; with no row it is a new instance
    ''' with Nothing strings, PropertyFieldID 0 and the default Date.
    ''' </summary>
    Public Shared Function getAssessmentOverrideForSingleField(ByVal AssessmentID As String, ByVal PropertyFieldID As Integer) As AssessmentOverride

        Using theConn As New OleDbConnection(ConnectionString("Local"))
        theConn.Open()
        Dim theCmd As New OleDbCommand("qryGetAssessmentOverrideForSingleField", theConn)
        theCmd.CommandType = CommandType.StoredProcedure

        Dim param1 As New OleDbParameter
        param1.ParameterName = "AssessmentID"
        param1.Value = AssessmentID
        theCmd.Parameters.Add(param1)

        Dim param2 As New OleDbParameter
        param2.ParameterName = "PropertyFieldID"
        param2.Value = PropertyFieldID
        theCmd.Parameters.Add(param2)

        Dim theReader As OleDbDataReader = theCmd.ExecuteReader()
        Dim ao As New AssessmentOverride
        ' Only the first row is used; if the query returns several rows for the same assessment
        ' and field, the others are ignored.
        If theReader.Read() Then
            With ao
                ' A null column is skipped so that its member keeps its default; other values are
                ' converted implicitly from Object to the property's type, and a value that cannot
                ' convert throws.
                If Not IsDBNull(theReader.Item("AssessmentOverrideID")) Then .AssessmentOverrideID = theReader.Item("AssessmentOverrideID")
                If Not IsDBNull(theReader.Item("AssessmentID")) Then .AssessmentID = theReader.Item("AssessmentID")
                If Not IsDBNull(theReader.Item("PropertyFieldID")) Then .PropertyFieldID = theReader.Item("PropertyFieldID")
                If Not IsDBNull(theReader.Item("OriginalValue")) Then .OriginalValue = theReader.Item("OriginalValue")
                If Not IsDBNull(theReader.Item("NewValue")) Then .NewValue = theReader.Item("NewValue")
                If Not IsDBNull(theReader.Item("theUser")) Then .theUser = theReader.Item("theUser")
                If Not IsDBNull(theReader.Item("DateStamp")) Then .DateStamp = theReader.Item("DateStamp")
            End With
        End If
        theReader.Close()
        theConn.Close()
        ' Returning inside Using still disposes the connection on the way out.
        Return ao
        End Using
    End Function


    ''' <summary>
    ''' Builds one instance per row, in the order the query returns them; with no rows the
    ''' collection is empty, not Nothing.
    ''' </summary>
    Public Shared Function getAssessmentOverrides(ByVal AssessmentID As String) As AssessmentOverrideCollection
        Dim aoc As New AssessmentOverrideCollection

        Using theConn As New OleDbConnection(ConnectionString("Local"))
        theConn.Open()
        Dim theCmd As New OleDbCommand("qryGetAssessmentOverrideForAssessment", theConn)
        theCmd.CommandType = CommandType.StoredProcedure

        Dim param1 As New OleDbParameter
        param1.ParameterName = "AssessmentID"
        param1.Value = AssessmentID
        theCmd.Parameters.Add(param1)

        Dim theReader As OleDbDataReader = theCmd.ExecuteReader()
        While theReader.Read()
            ' A fresh instance is needed for each row, because the collection keeps references and
            ' reusing one object would make every entry show the last row.
            Dim ao As New AssessmentOverride
            With ao
                If Not IsDBNull(theReader.Item("AssessmentOverrideID")) Then .AssessmentOverrideID = theReader.Item("AssessmentOverrideID")
                If Not IsDBNull(theReader.Item("AssessmentID")) Then .AssessmentID = theReader.Item("AssessmentID")
                If Not IsDBNull(theReader.Item("PropertyFieldID")) Then .PropertyFieldID = theReader.Item("PropertyFieldID")
                If Not IsDBNull(theReader.Item("OriginalValue")) Then .OriginalValue = theReader.Item("OriginalValue")
                If Not IsDBNull(theReader.Item("NewValue")) Then .NewValue = theReader.Item("NewValue")
                If Not IsDBNull(theReader.Item("theUser")) Then .theUser = theReader.Item("theUser")
                If Not IsDBNull(theReader.Item("DateStamp")) Then .DateStamp = theReader.Item("DateStamp")
            End With
            aoc.add(ao)
        End While
        theReader.Close()
        theConn.Close()
        End Using
        Return aoc
    End Function

    ''' <summary>
    ''' Passes only AssessmentID, whereas DeleteAssessmentOverride passes a single
    ''' AssessmentOverrideID.
    ''' </summary>
    Public Shared Sub DeleteOverridesForAssessment(ByVal AssessmentID As String)

        Using theConn As New OleDbConnection(ConnectionString("Local"))
        theConn.Open()
        Dim theCmd As New OleDbCommand("qryDeleteOverridesForAssessment", theConn)
        theCmd.CommandType = CommandType.StoredProcedure

        Dim param1 As New OleDbParameter
        param1.ParameterName = "AssessmentID"
        param1.Value = AssessmentID
        theCmd.Parameters.Add(param1)

        Dim theReader As OleDbDataReader = theCmd.ExecuteReader
        theReader.Close()
        theConn.Close()
        End Using
    End Sub

    ''' <summary>
    ''' No affected-row count is read here, so callers cannot tell whether the ID existed.
    ''' </summary>
    Public Shared Sub DeleteAssessmentOverride(ByVal AssessmentOverrideID As String)

        Using theConn As New OleDbConnection(ConnectionString("Local"))
        theConn.Open()
        Dim theCmd As New OleDbCommand("qryDeleteAssessmentOverride", theConn)
        theCmd.CommandType = CommandType.StoredProcedure

        Dim param1 As New OleDbParameter
        param1.ParameterName = "AssessmentOverrideID"
        param1.Value = AssessmentOverrideID
        theCmd.Parameters.Add(param1)

        Dim theReader As OleDbDataReader = theCmd.ExecuteReader
        theReader.Close()
        theConn.Close()
        End Using
    End Sub

End Class
