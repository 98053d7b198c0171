' Loads the damage factors for one exterior finish and selectedResType from the saved query
' qryGetExteriorFinishFactors. Each result row becomes an ExteriorFinishFactor in a typed
' collection, which ExteriorFinishFactor.getExteriorFinishFactors hands on to callers.
Imports System.Data.OleDb

Public Class ExteriorFinishFactorDB
    Inherits DataAccess

    Public Shared Function getExteriorFinishFactors(ByVal ExteriorFinishID As Integer, ByVal selectedResType As Integer) As ExteriorFinishFactorCollection
        '==========================================================================================
        'Setup ExteriorFinishFactors collection
        '==========================================================================================
        Dim allExteriorFinishFactorsCol As New ExteriorFinishFactorCollection

        '==========================================================================================
        'Setup conn connection
        '==========================================================================================
        Using conn As New OleDbConnection(ConnectionString("Local"))
        ' The Using blocks close the reader and connection even if a read or cast throws.
        conn.Open()

        '==========================================================================================
        'Create Data Reader dr and stored procedure cmd
        '==========================================================================================
        Dim cmd As New OleDbCommand("qryGetExteriorFinishFactors", conn)
        cmd.CommandType = CommandType.StoredProcedure

        ' OleDb binds parameters by position, so ExteriorFinishID must be added before
        ' selectedResType to match the saved query's parameter order; the names play no part.
        Dim pparamExteriorFinishID2 As New OleDbParameter()
        pparamExteriorFinishID2.ParameterName = "ExteriorFinishID"
        pparamExteriorFinishID2.Value = ExteriorFinishID
        cmd.Parameters.Add(pparamExteriorFinishID2)

        Dim pparamselectedResType2 As New OleDbParameter()
        pparamselectedResType2.ParameterName = "selectedResType"
        pparamselectedResType2.Value = selectedResType
        cmd.Parameters.Add(pparamselectedResType2)
        Using dr As OleDbDataReader = cmd.ExecuteReader()
        ' Each row gets its own object, and a null column leaves that property at 0 or Nothing.
        ' With no matching rows an empty collection is returned, not Nothing.
        While dr.Read()
            Dim anExteriorFinishFactor As New ExteriorFinishFactor
            With anExteriorFinishFactor
                If Not IsDBNull(dr("ExteriorFinishID")) Then .ExteriorFinishID = CType(dr("ExteriorFinishID"), Integer)
                If Not IsDBNull(dr("Percentage")) Then .Percentage = CType(dr("Percentage"), Double)
                If Not IsDBNull(dr("DamageID")) Then .DamageID = CType(dr("DamageID"), Integer)
                If Not IsDBNull(dr("Damage")) Then .Damage = CType(dr("Damage"), String)
            End With
            'Add Each Factor to the collection
            allExteriorFinishFactorsCol.add(anExteriorFinishFactor)
        End While

        dr.Close()
        End Using
        conn.Close()
        End Using
        Return allExteriorFinishFactorsCol


    End Function

End Class
