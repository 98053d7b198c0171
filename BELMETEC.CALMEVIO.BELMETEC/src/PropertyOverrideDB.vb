' Writes and reads property override records in the "Local" OLE DB database through saved queries,
' mapping each record to and from a PropertyOverride object. Every method opens its own connection
' from the inherited ConnectionString lookup, builds an OleDbCommand of type StoredProcedure, adds
' parameters one at a time, and closes the connection in a Finally block, so calls share no
' connection or state. The two writers send every field of the override. The two readers copy each
' non-null column onto a PropertyOverride and leave fields whose column is DBNull at their default
' values.
Imports System.Data.OleDb
Public Class PropertyOverrideDB
    Inherits DataAccess

    ''' <summary>
    ''' Inserts one override row built from tempOR; PropertyOverrideID is taken from the caller and
    ''' sent as a parameter like the other fields.
    ''' </summary>
    Public Shared Sub AddPropertyOverride(ByVal tempOR As PropertyOverride)

        Dim theconnection As New OleDbConnection(ConnectionString("Local"))
        Dim reader As OleDbDataReader

        ' Open sits before the Try, so a failed open throws straight to the caller without
        ' reaching the Finally; once it succeeds, the Finally closes the connection even if
        ' building parameters or executing throws.
        theconnection.Open()
        Try
        Dim command As New OleDbCommand("qryAddPropertyOverride", theconnection)
        command.CommandType = CommandType.StoredProcedure

        ' OLE DB binds parameters by position, not by ParameterName, so the order of the Add calls
        ' below must match the parameter order of qryAddPropertyOverride, which here starts with
        ' PropertyOverrideID.
        Dim paramPropertyOverrideID As New OleDbParameter()
        paramPropertyOverrideID.ParameterName = "PropertyOverrideID"
        paramPropertyOverrideID.Value = tempOR.PropertyOverrideID
        command.Parameters.Add(paramPropertyOverrideID)

        Dim paramPropertyID As New OleDbParameter()
        paramPropertyID.ParameterName = "PropertyID"
        paramPropertyID.Value = tempOR.PropertyID
        command.Parameters.Add(paramPropertyID)

        Dim paramPropertyFieldID As New OleDbParameter()
        paramPropertyFieldID.ParameterName = "PropertyFieldID"
        paramPropertyFieldID.Value = tempOR.PropertyFieldID
        command.Parameters.Add(paramPropertyFieldID)

        Dim paramOriginalValue As New OleDbParameter()
        paramOriginalValue.ParameterName = "OriginalValue"
        paramOriginalValue.Value = tempOR.OriginalValue
        command.Parameters.Add(paramOriginalValue)

        Dim paramNewValue As New OleDbParameter()
        paramNewValue.ParameterName = "NewValue"
        paramNewValue.Value = tempOR.NewValue
        command.Parameters.Add(paramNewValue)

        Dim paramTheUser As New OleDbParameter()
        paramTheUser.ParameterName = "TheUser"
        paramTheUser.Value = tempOR.theUser
        command.Parameters.Add(paramTheUser)

        Dim paramDateStamp As New OleDbParameter()
        paramDateStamp.ParameterName = "DateStamp"
        paramDateStamp.Value = tempOR.DateStamp
        command.Parameters.Add(paramDateStamp)

        ' Executing the query performs the insert; the reader it returns supplies no rows here and
        ' is closed at once.
        reader = command.ExecuteReader()

        reader.Close()
        Finally
            theconnection.Close()
        End Try


        Return

    End Sub
    Public Shared Sub UpdatePropertyOverride(ByVal tempOR As PropertyOverride)

        Dim theconnection As New OleDbConnection(ConnectionString("Local"))
        Dim reader As OleDbDataReader

        theconnection.Open()
        Try
        Dim command As New OleDbCommand("qryUpdatePropertyOverride", theconnection)
        command.CommandType = CommandType.StoredProcedure

        Dim paramPropertyID As New OleDbParameter()
        paramPropertyID.ParameterName = "PropertyID"
        paramPropertyID.Value = tempOR.PropertyID
        command.Parameters.Add(paramPropertyID)

        Dim paramPropertyFieldID As New OleDbParameter()
        paramPropertyFieldID.ParameterName = "PropertyFieldID"
        paramPropertyFieldID.Value = tempOR.PropertyFieldID
        command.Parameters.Add(paramPropertyFieldID)

        Dim paramOriginalValue As New OleDbParameter()
        paramOriginalValue.ParameterName = "OriginalValue"
        paramOriginalValue.Value = tempOR.OriginalValue
        command.Parameters.Add(paramOriginalValue)

        Dim paramNewValue As New OleDbParameter()
        paramNewValue.ParameterName = "NewValue"
        paramNewValue.Value = tempOR.NewValue
        command.Parameters.Add(paramNewValue)

        Dim paramTheUser As New OleDbParameter()
        paramTheUser.ParameterName = "TheUser"
        paramTheUser.Value = tempOR.theUser
        command.Parameters.Add(paramTheUser)

        Dim paramDateStamp As New OleDbParameter()
        paramDateStamp.ParameterName = "DateStamp"
        paramDateStamp.Value = tempOR.DateStamp
        command.Parameters.Add(paramDateStamp)

        ' PropertyOverrideID is added last here, while AddPropertyOverride adds it first; because
        ' binding is positional, this order has to match qryUpdatePropertyOverride's parameter
        ' list, and reordering the Add calls would shift every value into a different slot.
        Dim paramPropertyOverrideID As New OleDbParameter()
        paramPropertyOverrideID.ParameterName = "PropertyOverrideID"
        paramPropertyOverrideID.Value = tempOR.PropertyOverrideID
        command.Parameters.Add(paramPropertyOverrideID)

        reader = command.ExecuteReader()

        reader.Close()
        Finally
            theconnection.Close()
        End Try


        Return

    End Sub
    ''' <summary>
    ''' Returns the override for one property and field pair; if the query yields no rows, the
    ''' result is the fresh PropertyOverride made below with default field values, not Nothing.
    ''' </summary>
    Public Shared Function getOverrideByPropertyAndField(ByVal PropertyID As String, ByVal fieldID As Integer) As PropertyOverride

        Dim theconnection As New OleDbConnection(ConnectionString("Local"))
        Dim reader As OleDbDataReader
        Dim override As New PropertyOverride

        theconnection.Open()
        Try

        Dim command As New OleDbCommand("qryGetPropertyOverrideForPropertyAndField", theconnection)
        command.CommandType = CommandType.StoredProcedure

        Dim paramPropertyID As New OleDbParameter()
        paramPropertyID.ParameterName = "PropertyID"
        paramPropertyID.Value = PropertyID
        command.Parameters.Add(paramPropertyID)

        Dim paramPropertyFieldID As New OleDbParameter()
        paramPropertyFieldID.ParameterName = "PropertyFieldID"
        paramPropertyFieldID.Value = fieldID
        command.Parameters.Add(paramPropertyFieldID)

        reader = command.ExecuteReader

        ' Every row is written onto the same object, so with several rows the last one's non-null
        ' columns win and a DBNull column keeps the earlier value: rows (NewValue "A", DateStamp
        ' d1) then (NewValue DBNull, DateStamp d2) give NewValue "A" and DateStamp d2.
        While reader.Read

            With override

                ' Each column is copied only when it is not DBNull, since converting DBNull.Value
                ' with CType to String, Integer or Date throws an InvalidCastException.
                If IsDBNull(reader("PropertyOverrideID")) = False Then .PropertyOverrideID = CType(reader("PropertyOverrideID"), String)
                If IsDBNull(reader("PropertyID")) = False Then .PropertyID = CType(reader("PropertyID"), String)
                If IsDBNull(reader("PropertyFieldID")) = False Then .PropertyFieldID = CType(reader("PropertyFieldID"), Integer)
                If IsDBNull(reader("OriginalValue")) = False Then .OriginalValue = CType(reader("OriginalValue"), String)
                If IsDBNull(reader("NewValue")) = False Then .NewValue = CType(reader("NewValue"), String)
                If IsDBNull(reader("theUser")) = False Then .theUser = CType(reader("theUser"), String)
                If IsDBNull(reader("DateStamp")) = False Then .DateStamp = CType(reader("DateStamp"), Date)

            End With

        End While

        reader.Close()
        Finally
            theconnection.Close()
        End Try

        Return override

    End Function
    ''' <summary>
    ''' Returns all overrides for one property, one new object per row in the order the query yields
    ''' them; no rows gives an empty collection.
    ''' </summary>
    Public Shared Function getPropertyOverrides(ByVal PropertyID As String) As PropertyOverrideCollection

        ' The brackets let the keyword Overrides serve as a variable name.
        Dim [overrides] As New PropertyOverrideCollection

        Dim theconnection As New OleDbConnection(ConnectionString("Local"))
        Dim reader As OleDbDataReader

        theconnection.Open()
        Try

        Dim command As New OleDbCommand("qryGetPropertyOverrideForProperty", theconnection)
        command.CommandType = CommandType.StoredProcedure

        Dim paramPropertyID As New OleDbParameter()
        paramPropertyID.ParameterName = "PropertyID"
        paramPropertyID.Value = PropertyID
        command.Parameters.Add(paramPropertyID)

        reader = command.ExecuteReader

        While reader.Read

            Dim override As New PropertyOverride

            With override

                If IsDBNull(reader("PropertyOverrideID")) = False Then .PropertyOverrideID = CType(reader("PropertyOverrideID"), String)
                If IsDBNull(reader("PropertyID")) = False Then .PropertyID = CType(reader("PropertyID"), String)
                If IsDBNull(reader("PropertyFieldID")) = False Then .PropertyFieldID = CType(reader("PropertyFieldID"), Integer)
                If IsDBNull(reader("OriginalValue")) = False Then .OriginalValue = CType(reader("OriginalValue"), String)
                If IsDBNull(reader("NewValue")) = False Then .NewValue = CType(reader("NewValue"), String)
                If IsDBNull(reader("theUser")) = False Then .theUser = CType(reader("theUser"), String)
                If IsDBNull(reader("DateStamp")) = False Then .DateStamp = CType(reader("DateStamp"), Date)

            End With

            [overrides].add(override)

        End While

        reader.Close()
        Finally
            theconnection.Close()
        End Try

        Return [overrides]

    End Function


End Class
