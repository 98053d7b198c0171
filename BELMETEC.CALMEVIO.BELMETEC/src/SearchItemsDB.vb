' Reads search options from the local OLE DB database for SearchItems, opening a fresh connection
' on each call from ConnectionString("Local") and releasing it through Using blocks. Each method
' runs one named query and maps every non-null column onto a SearchItems object; null columns are
' skipped, so those properties keep their defaults. getSearchItems returns one item per row, while
' getWherePart and getSearchItem_Name bind one parameter and keep only what the last row read
' leaves behind.
Imports System.Data.OleDb

Public Class SearchItemsDB
    Inherits DataAccess


    Public Shared Function getSearchItems() As ArrayList

        Dim itemList As New ArrayList()

        Using conn As New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        ' TableDirect with a query name reads that saved query as if it were a table; only ID,
        ' display text and assignment flag are mapped, so DataMember stays Nothing on items from
        ' this list.
        Dim cmd As New OleDbCommand("qryGetSearchItems", conn)
        cmd.CommandType = CommandType.TableDirect

        Using reader As OleDbDataReader = cmd.ExecuteReader()
        Dim item As New SearchItems()

        While reader.Read()

            ' A new object per row is needed because the list stores references; reusing one
            ' instance would make every entry the same object holding the last row's values.
            item = New SearchItems()

            With item
                If Not IsDBNull(reader("SearchItemID")) Then .SearchItemID = CType(reader("SearchItemID"), Integer)

                If Not IsDBNull(reader("DisplayMember")) Then .DisplayMember = CType(reader("DisplayMember"), String)

                If Not IsDBNull(reader("IsAssignment")) Then .IsAssignment = CType(reader("IsAssignment"), Boolean)
            End With
            itemList.Add(item)
        End While
        End Using
        End Using

        Return itemList
    End Function

    Public Shared Function getWherePart(ByVal searchID As Integer) As String
        Dim wherePart As String

        Using conn As New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Dim cmd As New OleDbCommand("qryGetWherePart", conn)
        cmd.CommandType = CommandType.StoredProcedure

        ' OLE DB binds parameters by position rather than by name, so the order of Parameters.Add
        ' must match the query's parameter order; the name only labels it.
        Dim param As New OleDbParameter()
        param.ParameterName = "searchID"
        param.Value = searchID
        cmd.Parameters.Add(param)

        Using reader As OleDbDataReader = cmd.ExecuteReader()

        ' With several rows, the last non-null DataMember wins and a null in a later row keeps the
        ' earlier value; with no rows wherePart is returned as Nothing.
        While reader.Read()

            If Not IsDBNull(reader("DataMember")) Then wherePart = CType(reader("DataMember"), String)
        End While
        End Using
        End Using

        Return wherePart
    End Function

    Public Shared Function getSearchItem_Name(ByVal Name As String) As SearchItems
        ' Starting from an empty object means an unknown name returns a SearchItems with ID 0,
        ' Nothing strings and False, never Nothing.
        Dim searchType As New SearchItems()
        Using conn As New OleDbConnection(ConnectionString("Local"))
        conn.Open()
        Dim cmd As New OleDbCommand("qryGetSearchItem_Name", conn)
        cmd.CommandType = CommandType.StoredProcedure

        Dim param As New OleDbParameter()
        param.ParameterName = "Name"
        param.Value = Name
        cmd.Parameters.Add(param)

        Using reader As OleDbDataReader = cmd.ExecuteReader()
        Dim item As New SearchItems()

        While reader.Read()

            item = New SearchItems()

            With item
                If Not IsDBNull(reader("SearchItemID")) Then .SearchItemID = CType(reader("SearchItemID"), Integer)

                If Not IsDBNull(reader("DisplayMember")) Then .DisplayMember = CType(reader("DisplayMember"), String)

                If Not IsDBNull(reader("IsAssignment")) Then .IsAssignment = CType(reader("IsAssignment"), Boolean)

                If Not IsDBNull(reader("DataMember")) Then .DataMember = CType(reader("DataMember"), String)

            End With

            ' Each row replaces the result, so if several rows share the name, the last row read
            ' is the one returned.
            searchType = item
        End While
        End Using
        End Using

        Return searchType
    End Function

End Class
