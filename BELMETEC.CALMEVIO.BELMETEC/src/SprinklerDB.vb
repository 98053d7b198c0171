' Loads sprinklers from the local OLE DB database, opening one connection per call and releasing
' it through Using. getSprinklers reads every row of a table-direct query into a list of fresh
' Sprinkler objects. getSprinkler runs a parameterized stored query for one ID and fills a single
' object. Null columns are skipped, leaving that property at its default.
Imports System.Data.OleDb

Public Class SprinklerDB
    Inherits DataAccess

    Public Shared Function getSprinklers() As ArrayList
        Dim itemList As New ArrayList()

        Using conn As New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Dim cmd As New OleDbCommand("qryGetAllSprinklers", conn)
        cmd.CommandType = CommandType.TableDirect

        Using reader As OleDbDataReader = cmd.ExecuteReader()
        Dim item As New Sprinkler()

        While reader.Read()

            ' A fresh object each row keeps the list entries distinct; reusing one would leave
            ' every entry pointing at the last row.
            item = New Sprinkler()

            With item
                If Not IsDBNull(reader("SprinklerID")) Then .SprinklerID = CType(reader("SprinklerID"), Integer)

                If Not IsDBNull(reader("SprinklerType")) Then .SprinklerType = CType(reader("SprinklerType"), String)

            End With
            itemList.Add(item)
        End While

        End Using
        End Using

        Return itemList
    End Function

    Public Shared Function getSprinkler(ByVal SprinklerID As Integer) As Sprinkler
        ' An ID with no matching row returns this empty Sprinkler (ID 0, type Nothing) rather than
        ' Nothing.
        Dim tmp As New Sprinkler()

        Using conn As New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Dim cmd As New OleDbCommand("qryGetSprinkler", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param As New OleDbParameter()
        param.ParameterName = "SprinklerID"
        param.Value = SprinklerID
        cmd.Parameters.Add(param)

        Using reader As OleDbDataReader = cmd.ExecuteReader()
        ' Every row writes into the same object, so with several rows the last row's non-null
        ' values win and a null column keeps the value from an earlier row.
        While reader.Read()
            With tmp
                If Not IsDBNull(reader("SprinklerID")) Then .SprinklerID = CType(reader("SprinklerID"), Integer)

                If Not IsDBNull(reader("SprinklerType")) Then .SprinklerType = CType(reader("SprinklerType"), String)

            End With
        End While

        End Using
        End Using

        Return tmp
    End Function

End Class
