' Reads conveyances from the Local database over OleDb and maps the ConveyanceID and
' ConveyanceType columns onto Conveyance objects. DBNull values are skipped, so those properties
' keep their defaults. Each method holds its connection in a Using block, so the connection is
' disposed even when a query throws.
Imports System.Data.OleDb
Public Class ConveyanceDB
    Inherits DataAccess

    Public Shared Function getConveyances() As ArrayList
        Dim theArray As New ArrayList
        Dim myCMD As OleDbCommand
        Using myConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        Dim myReader As OleDbDataReader

        myConn.Open()
        myCMD = New OleDbCommand("qryGetAllConveyances", myConn)
        ' TableDirect treats the command text as the name of a table or stored query and returns
        ' all of its rows, so no parameters are added.
        myCMD.CommandType = CommandType.TableDirect
        myReader = myCMD.ExecuteReader

        Dim theObj As New Conveyance
        Do While myReader.Read
            ' A fresh object for each row; reusing one instance would leave every array entry
            ' pointing at the last row.
            theObj = New Conveyance
            With theObj
                If IsDBNull(myReader("ConveyanceID")) = False Then
                    .ConveyanceID = myReader("ConveyanceID")
                End If
                If IsDBNull(myReader("ConveyanceType")) = False Then
                    .ConveyanceType = myReader("ConveyanceType")
                End If
            End With

            theArray.Add(theObj)
        Loop
        myReader.Close()
        myConn.Close()
        End Using

        Return theArray
    End Function

#Region " Write "

#Region " Read "

    ''' <summary>
    ''' All matching rows are written into the same object, so with several rows the last non-null
    ''' values win. With no row, the caller gets a blank Conveyance (ID 0, type Nothing) rather than
    ''' Nothing.
    ''' </summary>
    Public Shared Function getConveyance(ByVal ConveyanceID As Integer) As Conveyance
        Dim theObj As New Conveyance
        Dim myCMD As OleDbCommand
        Using myConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        Dim myReader As OleDbDataReader
        Dim myParameter As OleDbParameter

        myConn.Open()
        myCMD = New OleDbCommand("qryGetConveyance", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        myParameter = New OleDbParameter
        myParameter.ParameterName = "ConveyanceID"
        myParameter.Value = ConveyanceID
        myCMD.Parameters.Add(myParameter)

        myReader = myCMD.ExecuteReader

        Do While myReader.Read
            With theObj
                If IsDBNull(myReader("ConveyanceID")) = False Then
                    .ConveyanceID = myReader("ConveyanceID")
                End If
                If IsDBNull(myReader("ConveyanceType")) = False Then
                    .ConveyanceType = myReader("ConveyanceType")
                End If
            End With

        Loop
        myReader.Close()
        myConn.Close()
        End Using

        Return theObj
    End Function

#End Region

#End Region

End Class
