Imports System.Data.OleDb
''' <summary>
''' Reads conveyance factors from the local database only, returning plain objects that stay valid
''' after the connection is disposed.
''' </summary>
Public Class ConveyanceFactorDB
    Inherits DataAccess

    ''' <summary>
    ''' Builds one ConveyanceFactor per row returned by qryGetConveyanceFactors for this
    ''' ConveyanceID and StyleID pair.
    ''' </summary>
    Public Shared Function getConveyanceFactors(ByVal ConveyanceID As Integer, ByVal StyleID As Integer) As ConveyanceFactorCollection
        Dim theColl As New ConveyanceFactorCollection
        Dim myCMD As OleDbCommand
        ' Using disposes the connection even if Open, ExecuteReader or a row conversion throws, so
        ' the later Close only matters on success.
        Using myConn As New OleDbConnection(DataAccess.ConnectionString("Local"))
        Dim myReader As OleDbDataReader
        Dim myParameter, mySecondParam As OleDbParameter


        myConn.Open()
        myCMD = New OleDbCommand("qryGetConveyanceFactors", myConn)
        myCMD.CommandType = CommandType.StoredProcedure

        myParameter = New OleDbParameter
        myParameter.ParameterName = "ConveyanceID"
        myParameter.Value = ConveyanceID
        myCMD.Parameters.Add(myParameter)

        ' StyleID goes in as GroupID. OleDb matches parameters by position, so ConveyanceID must
        ' stay first.
        mySecondParam = New OleDbParameter
        mySecondParam.ParameterName = "GroupID"
        mySecondParam.Value = StyleID
        myCMD.Parameters.Add(mySecondParam)

        myReader = myCMD.ExecuteReader

        ' Null columns keep their defaults: 0 for the IDs and Percentage, Nothing for Damage. No
        ' rows gives an empty collection.
        Do While myReader.Read
            Dim theObj As New ConveyanceFactor
            With theObj
                If IsDBNull(myReader("ConveyanceID")) = False Then
                    ' Each non-null value is converted from Object to the property's type, and a
                    ' value that cannot convert throws and ends the read.
                    .ConveyanceID = myReader("ConveyanceID")
                End If
                If IsDBNull(myReader("Percentage")) = False Then
                    .Percentage = myReader("Percentage")
                End If
                If IsDBNull(myReader("DamageID")) = False Then
                    .DamageID = myReader("DamageID")
                End If
                If IsDBNull(myReader("Damage")) = False Then
                    .Damage = myReader("Damage")
                End If

            End With

            theColl.add(theObj)
        Loop
        myReader.Close()
        myConn.Close()
        End Using

        ' The collection is returned after End Using, so its objects no longer depend on the
        ' reader or connection.
        Return theColl
    End Function

End Class
