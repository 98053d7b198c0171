' Loads quality records from the "Local" OLE DB database into Quality objects, either one by ID
' through the qryGetQuality stored procedure or all of them by opening qryGetAllQualities
' directly. Each method owns its connection and reader, opening them inside Try and closing both
' in Finally. The reader starts as Nothing so that the Finally can tell whether execution reached
' it. Only QualityID and Quality are read, so Show is left False on every object returned here.
Imports System.Data.OleDb
Public Class QualityDB
    Inherits DataAccess
    Public Shared Function getQuality(ByVal QualityID As Integer) As Quality

        ' creates and returns a quality object

        Dim tempQuality As New Quality
        Dim reader As OleDbDataReader = Nothing
        Dim theconnection As New OleDbConnection(ConnectionString("Local"))
        Dim command As OleDbCommand

        Try
        theconnection.Open()
        command = New OleDbCommand("qryGetQuality", theconnection)
        command.CommandType = CommandType.StoredProcedure

        'Add parameters to command, which
        'will be passed to the stored procedure
        Dim paramQualityID As New OleDbParameter()
        paramQualityID.ParameterName = "QualityID"
        paramQualityID.Value = QualityID
        command.Parameters.Add(paramQualityID)

        reader = command.ExecuteReader()

        ' This is for return values
        Dim q As New Quality

        ' q is replaced on every row, so with several matches the last row is returned whole, and
        ' with none the empty Quality made above comes back with QualityID 0.
        While reader.Read
            q = New Quality

            With q

                If IsDBNull(reader("QualityID")) = False Then .QualityID = CInt(reader("QualityID"))
                If IsDBNull(reader("Quality")) = False Then .Quality = CStr(reader("Quality"))

            End With

        End While

        ' all done
        Return q
        Finally
            ' The Return inside Try still runs this Finally first, so the reader and connection
            ' are closed before the caller gets q.
            If reader IsNot Nothing Then reader.Close()
            theconnection.Close()
        End Try

    End Function
    Public Shared Function getAllQualities() As ArrayList

        Dim JurisdictionCols As New ArrayList()
        Dim reader As OleDbDataReader = Nothing
        Dim theconnection As New OleDbConnection(ConnectionString("Local"))
        Dim command As OleDbCommand


        Try
        theconnection.Open()
        command = New OleDbCommand("qryGetAllQualities", theconnection)
        ' TableDirect makes the provider open the named object as a rowset by its name, so no
        ' parameters are attached to this command.
        command.CommandType = CommandType.TableDirect

        ' This is for return values


        reader = command.ExecuteReader()
        Dim q As New Quality
        While reader.Read
            q = New Quality

            With q

                If IsDBNull(reader("QualityID")) = False Then .QualityID = CInt(reader("QualityID"))
                If IsDBNull(reader("Quality")) = False Then .Quality = CStr(reader("Quality"))

            End With
            ' Each row gets its own Quality before being added, so entries in the list never share
            ' an instance.
            JurisdictionCols.Add(q)
        End While

        Finally
            If reader IsNot Nothing Then reader.Close()
            theconnection.Close()
        End Try

        ' all done
        ' now this proc should return a ArrayList object
        Return JurisdictionCols

    End Function


End Class
