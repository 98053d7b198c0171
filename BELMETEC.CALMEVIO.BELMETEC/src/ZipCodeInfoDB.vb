' Loads one ZipCodeInfo for a postal code by running the stored query qryGetZipCodeInfo on the
' "Local" connection. Non-null columns are copied into a new object, and the reader and connection
' are released in Finally whether or not the query throws.
Option Explicit On 
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbParameter

Public Class ZipCodeInfoDB
    Inherits DataAccess


    Shared Function getZipCodeInfo(ByVal wZipCode As String) As ZipCodeInfo
        Dim myZipCodeInfo As New ZipCodeInfo
        Dim myParam As OleDbParameter
        Dim datacomm As OleDbCommand
        Dim dataconn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        Dim datareader As OleDbDataReader = Nothing
        Dim mZipCodeInfo As ZipCodeInfo

        Try
        dataconn.Open()

        datacomm = New OleDbCommand("qryGetZipCodeInfo", dataconn)
        datacomm.CommandType = CommandType.StoredProcedure

        ' OleDb binds parameters by the order they are added, not by this name.
        myParam = New OleDbParameter()
        myParam.ParameterName = "ZipCode"
        myParam.Value = wZipCode
        datacomm.Parameters.Add(myParam)

        datareader = datacomm.ExecuteReader()

        ' With no matching rows every property stays Nothing. With several rows, each row
        ' overwrites the fields, so the last non-null value of each column wins.
        mZipCodeInfo = New ZipCodeInfo()
        Do While datareader.Read()
            With mZipCodeInfo
                If Not IsDBNull(datareader("ZipCodeID")) Then .ZipCodeID = datareader("ZipCodeID")
                If Not IsDBNull(datareader("ZipCode")) Then .ZipCode = datareader("ZipCode")
                If Not IsDBNull(datareader("PostalName")) Then .PostalName = datareader("PostalName")
                If Not IsDBNull(datareader("State")) Then .State = datareader("State")
                If Not IsDBNull(datareader("County")) Then .County = datareader("County")
            End With
        Loop

        Return mZipCodeInfo
        Finally
            ' The check is needed because the reader is still Nothing if Open or ExecuteReader
            ' threw.
            If datareader IsNot Nothing Then datareader.Close()
            dataconn.Dispose()
        End Try
    End Function

End Class
