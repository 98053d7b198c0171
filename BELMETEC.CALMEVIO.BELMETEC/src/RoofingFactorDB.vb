' Runs qryGetRoofingFactors for one roofing ID and residence type and turns each returned row into
' a RoofingFactor. It opens its own connection and closes the reader and connection in Finally.
Imports System.Data
Imports System.Data.OleDb

Public Class RoofingFactorDB
    Inherits DataAccess

    Public Shared Function getRoofingFactors(ByVal RoofingID As Int32, ByVal selectedResType As Int32) As RoofingFactorCollection
        Dim roofingFactors As New RoofingFactorCollection
        Dim theConnection As OleDbConnection
        Dim theCommand As OleDbCommand
        Dim theParameter, theResTypeParameter As OleDbParameter
        ' Starting at Nothing lets Finally skip Close when ExecuteReader throws.
        Dim theReader As OleDbDataReader = Nothing
        theConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        theConnection.Open()
        Try
        theCommand = New OleDbCommand("qryGetRoofingFactors", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure
        theParameter = New OleDbParameter
        theParameter.ParameterName = "RoofingID"
        theParameter.Value = RoofingID
        ' OleDb binds parameters by position, not by name, so RoofingID must stay ahead of
        ' selectedResType to line up with the query.
        theCommand.Parameters.Add(theParameter)
        theResTypeParameter = New OleDbParameter
        theResTypeParameter.ParameterName = "selectedResType"
        theResTypeParameter.Value = selectedResType
        theCommand.Parameters.Add(theResTypeParameter)
        theReader = theCommand.ExecuteReader()
        Do While theReader.Read()
            ' Each row gets a new object. A null column is skipped and leaves 0 or Nothing, and
            ' the other values are converted implicitly on assignment.
            Dim theRoofingFactor As New RoofingFactor
            With theRoofingFactor
                If IsDBNull(theReader("RoofingID")) = False Then
                    .RoofingID = theReader("RoofingID")
                End If
                If IsDBNull(theReader("Percentage")) = False Then
                    .Percentage = theReader("Percentage")
                End If
                If IsDBNull(theReader("DamageID")) = False Then
                    .DamageID = theReader("DamageID")
                End If
                If IsDBNull(theReader("Damage")) = False Then
                    .Damage = theReader("Damage")
                End If
            End With
            roofingFactors.add(theRoofingFactor)
        Loop
        Finally
            If theReader IsNot Nothing Then theReader.Close()
            theConnection.Close()
        End Try
        Return roofingFactors
    End Function

End Class
