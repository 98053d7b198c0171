' Reads residence types over the Local OleDb connection. getAllResidenceTypes returns every row as
' ResidenceType objects. getResidenceTypeInfo fills a single object for one ID through a
' parameterised query. Each call opens its own connection and closes it in a Finally block.
Imports System.Data.OleDb

Public Class ResidenceTypeDB
    Inherits DataAccess

    Public Shared Function getAllResidenceTypes() As ArrayList
        Dim theArrayList As New ArrayList
        Dim theConnection As OleDbConnection
        Dim theCommand As OleDbCommand
        Dim theReader As OleDbDataReader
        Dim theResidenceType As ResidenceType
        theConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        ' Open sits outside the Try, so a failed open throws before there is anything to close.
        theConnection.Open()
        Try
        theCommand = New OleDbCommand("qryGetAllResidenceTypes", theConnection)
        theCommand.CommandType = CommandType.TableDirect
        theReader = theCommand.ExecuteReader()
        theResidenceType = New ResidenceType
        ' Each row gets its own object; a null column is skipped, leaving 0 or Nothing on that
        ' field.
        Do While theReader.Read()
            theResidenceType = New ResidenceType
            With theResidenceType
                If IsDBNull(theReader("ResidenceTypeID")) = False Then
                    .ResidenceTypeID = CType(theReader("ResidenceTypeID"), Int32)
                End If
                If IsDBNull(theReader("ResidenceType")) = False Then
                    .ResidenceType = CType(theReader("ResidenceType"), String)
                End If
            End With
            theArrayList.Add(theResidenceType)
        Loop
        theReader.Close()
        Finally
        theConnection.Close()
        End Try
        Return (theArrayList)
    End Function

    Public Shared Function getResidenceTypeInfo(ByVal ResidenceTypeID As Int32) As ResidenceType
        Dim theConnection As OleDbConnection
        Dim theCommand As OleDbCommand
        Dim theParameter As OleDbParameter
        Dim theReader As OleDbDataReader
        Dim theResidenceType As New ResidenceType
        theConnection = New OleDbConnection(DataAccess.ConnectionString("Local"))
        theConnection.Open()
        Try
        theCommand = New OleDbCommand("qryGetResidenceType", theConnection)
        theCommand.CommandType = CommandType.StoredProcedure
        theParameter = New OleDbParameter
        theParameter.ParameterName = "ResidenceTypeID"
        theParameter.Value = ResidenceTypeID
        theCommand.Parameters.Add(theParameter)
        theReader = theCommand.ExecuteReader()
        ' Only the first row is read and only its name is copied, so ResidenceTypeID on the result
        ' stays 0. With no matching row, the caller gets a blank object rather than Nothing.
        If theReader.Read() Then
            With theResidenceType
                If IsDBNull(theReader("ResidenceType")) = False Then
                    .ResidenceType = CType(theReader("ResidenceType"), String)
                End If
            End With
        End If
        theReader.Close()
        Finally
        theConnection.Close()
        End Try
        Return (theResidenceType)
    End Function
End Class
