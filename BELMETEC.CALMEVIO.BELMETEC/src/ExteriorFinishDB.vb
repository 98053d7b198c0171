' Reads exterior finishes from the local database through OleDb. getAllExteriorFinishs turns every
' row of qryGetAllExteriorFinishs into an ExteriorFinish in an ArrayList. GetExteriorFinishType
' looks up one finish through a parameterized saved query. Each method opens its own connection in
' Using blocks, so connection and reader are released even when a read throws.
Imports System.Data.OleDb

Public Class ExteriorFinishDB
    Inherits DataAccess

    Public Shared Function getAllExteriorFinishs() As ArrayList
        Dim allExteriorFinishsArr As New ArrayList

        '==========================================================================================
        'Setup conn connection
        '==========================================================================================
        Using conn As New OleDbConnection(ConnectionString("Local"))
        conn.Open()

        '==========================================================================================
        'Setup Command cmd
        '==========================================================================================
        Dim cmd As New OleDbCommand("qryGetAllExteriorFinishs", conn)
        ' With TableDirect the command text is taken as the name of the object to read, and all
        ' its rows and columns are returned.
        cmd.CommandType = CommandType.TableDirect

        '==========================================================================================
        'Execute Reader
        '==========================================================================================
        Using dr As OleDbDataReader = cmd.ExecuteReader()

        '==========================================================================================
        'fill the list with all Exterior Finishes in the Database
        '==========================================================================================
        Dim anExteriorFinish As ExteriorFinish = New ExteriorFinish

        While dr.Read()
            ' A new object per row is required; reusing one would add the same reference for every
            ' row, all showing the last row. A null column leaves the property at 0 or Nothing.
            anExteriorFinish = New ExteriorFinish
            With anExteriorFinish
                If Not IsDBNull(dr("ExteriorFinishID")) Then .ExteriorFinishID = CType(dr("ExteriorFinishID"), Integer)
                If Not IsDBNull(dr("ExteriorFinishType")) Then .ExteriorFinishType = CType(dr("ExteriorFinishType"), String)
            End With
            allExteriorFinishsArr.Add(anExteriorFinish)
        End While

        dr.Close()
        End Using
        conn.Close()
        End Using
        Return allExteriorFinishsArr
    End Function

    Public Shared Function GetExteriorFinishType(ByVal ExteriorFinishID As Integer) As ExteriorFinish
        ' IDs 0 and 1 are both looked up as 2, so 0, 1 and 2 return the same record; other IDs
        ' pass through unchanged.
        If ExteriorFinishID = 0 Or ExteriorFinishID = 1 Then
            ExteriorFinishID = 2
        End If
        Dim anExteriorFinish As New ExteriorFinish
        '==========================================================================================
        'Setup conn connection
        '==========================================================================================
        Using conn As New OleDbConnection(ConnectionString("Local"))
        conn.Open()

        '==========================================================================================
        'Setup Command cmd and Add Parameters
        '==========================================================================================
        Dim cmd As New OleDbCommand("qryGetExteriorFinishType", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim pparamExteriorFinishID1 As New OleDbParameter()
        pparamExteriorFinishID1.ParameterName = "ExteriorFinishID"
        ' OleDb binds this to the saved query's parameters by position, not by the name given.
        pparamExteriorFinishID1.Value = ExteriorFinishID
        cmd.Parameters.Add(pparamExteriorFinishID1)

        '==========================================================================================
        'Execute Reader and fill anExteriorFinish
        '==========================================================================================
        Using dr As OleDbDataReader = cmd.ExecuteReader()
        ' If several rows return, each overwrites the fields and the last wins; with no row the
        ' object keeps ID 0 and type Nothing.
        While dr.Read()
            With anExteriorFinish
                If Not IsDBNull(dr("ExteriorFinishID")) Then .ExteriorFinishID = CType(dr("ExteriorFinishID"), Integer)
                If Not IsDBNull(dr("ExteriorFinishType")) Then .ExteriorFinishType = CType(dr("ExteriorFinishType"), String)
            End With
        End While

        dr.Close()
        End Using
        conn.Close()
        End Using
        Return anExteriorFinish
    End Function

End Class
