' Reads roofing options over the Local OleDb connection, either every row or one by ID, and turns
' them into Roofing objects. Each method opens its own connection before its Try and closes the
' reader and connection in Finally.
Imports System.Data
Imports System.Data.OleDb

Public Class RoofingDB
    Inherits DataAccess

#Region " Get Methods "

    Public Shared Function getAllRoofings() As ArrayList
        Dim theArrayList As New ArrayList
        Dim theConnection As OleDbConnection
        Dim theCommand As OleDbCommand
        Dim theReader As OleDbDataReader
        Dim theRoofing As Roofing

        theConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        theConnection.Open()
        Try
        theCommand = New OleDbCommand("qryGetAllRoofings", theConnection)
        theCommand.CommandType = CommandType.TableDirect
        theReader = theCommand.ExecuteReader()
        theRoofing = New Roofing

        Do While theReader.Read()

            theRoofing = New Roofing
            With theRoofing
                ' A null column is skipped, leaving 0 or Nothing on that field of the new object.
                If IsDBNull(theReader("RoofingID")) = False Then
                    .RoofingID = CType(theReader("RoofingID"), Int32)
                End If
                If IsDBNull(theReader("RoofingType")) = False Then
                    .RoofingType = CType(theReader("RoofingType"), String)
                End If
            End With
            theArrayList.Add(theRoofing)

        Loop

        Finally
            ' theReader is still Nothing if ExecuteReader threw, so the check keeps Finally from
            ' failing on Close.
            If Not theReader Is Nothing Then theReader.Close()
            theConnection.Close()
        End Try
        Return theArrayList

    End Function

    Public Shared Function GetRoofingType(ByVal RoofingID As Int32) As Roofing

        Dim theRoofing As New Roofing

        ' IDs 0 and 1 are looked up as 2, so a caller passing either gets the row stored for 2.
        If RoofingID = 0 Or RoofingID = 1 Then
            RoofingID = 2
        End If

        Dim theConnection As OleDbConnection
        Dim theCommand As OleDbCommand
        Dim theParameter As OleDbParameter
        Dim theReader As OleDbDataReader

        theConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        theConnection.Open()
        Try
        theCommand = New OleDbCommand("qryGetRoofingType", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure
        theParameter = New OleDbParameter
        theParameter.ParameterName = "RoofingID"
        theParameter.Value = RoofingID
        theCommand.Parameters.Add(theParameter)
        theReader = theCommand.ExecuteReader()

        ' Every returned row writes into the same object, so with several rows the last non-null
        ' values win. With no rows, the result keeps RoofingID 0 and RoofingType Nothing.
        Do While theReader.Read()
            With theRoofing
                If IsDBNull(theReader("RoofingID")) = False Then
                    .RoofingID = CType(theReader("RoofingID"), Int32)
                End If

                If IsDBNull(theReader("RoofingType")) = False Then
                    .RoofingType = CType(theReader("RoofingType"), String)
                End If
            End With
        Loop

        Finally
            If Not theReader Is Nothing Then theReader.Close()
            theConnection.Close()
        End Try
        Return (theRoofing)

    End Function
#End Region

End Class
