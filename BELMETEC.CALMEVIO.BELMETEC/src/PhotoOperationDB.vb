' Reads and writes attachment rows for assessments in the "Local" database, turning each row into
' a PhotoOperation object. Every method opens its own OleDb connection, runs one saved query by
' name (or, in the two whole-table reads, a text SELECT on tblAttachment) and closes the
' connection in a Finally block, so calls share no connection or state. Readers copy each non-null
' column onto the object and leave null columns at the property's default. The writers call
' ExecuteReader, close the reader at once and return nothing to the caller.
Imports System.Data.OleDb
Public Class PhotoOperationDB
    Inherits DataAccess

    ''' <summary>
    ''' Runs qryGetDefaultAttachment for one assessment and maps only the first row returned; any
    ''' further rows are ignored. With no row the caller still gets a new, empty PhotoOperation
    ''' rather than Nothing, so emptiness has to be tested on its fields, such as an AttachmentID
    ''' that was never set. DisplayDefault is not read here, so it keeps the property's default.
    ''' </summary>
    Public Shared Function getDefaultPhotoByAssessmentID(ByVal AssessmentID As String) As PhotoOperation
        Dim AssessmentIDParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        ' Open sits outside the Try, so if it throws there is no open connection for the Finally
        ' to close, and the exception goes straight to the caller.
        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qryGetDefaultAttachment", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        ' Keep the order of the Parameters.Add calls matching the query's parameter order, because
        ' OleDb providers may bind by position rather than by ParameterName.
        AssessmentIDParam = New OleDbParameter
        AssessmentIDParam.ParameterName = "AssessmentID"
        AssessmentIDParam.Value = AssessmentID
        cmdAssessment.Parameters.Add(AssessmentIDParam)

        drAssessment = cmdAssessment.ExecuteReader

        Dim newPhoto As PhotoOperation
        newPhoto = New PhotoOperation
        ' Read returns False on an empty result, which skips the mapping and leaves every field of
        ' newPhoto unset.
        If drAssessment.Read() Then
            With newPhoto
                ' Each column is tested for DBNull first because CStr and CBool throw on a DBNull
                ' value; a null column leaves that property at its default.
                If Not IsDBNull(drAssessment("AssessmentID")) Then
                    .AssessmentID = CStr(drAssessment("AssessmentID"))
                End If
                If Not IsDBNull(drAssessment("AttachmentID")) Then
                    .AttachmentID = CStr(drAssessment("AttachmentID"))
                End If
                If Not IsDBNull(drAssessment("Description")) Then
                    .Description = CStr(drAssessment("Description"))
                End If
                If Not IsDBNull(drAssessment("thePath")) Then
                    .Path = CStr(drAssessment("thePath"))
                End If
                If Not IsDBNull(drAssessment("theType")) Then
                    ' CBool makes any nonzero numeric value True and zero False; for example, -1
                    ' becomes True.
                    .Type = CBool(drAssessment("theType"))
                End If
            End With
        End If

        drAssessment.Close()
        ' The return value is fixed before the Finally runs, so the connection closes only after
        ' the object is built and the reader is closed.
        Return newPhoto
        Finally
        conAssessment.Close()
        End Try

    End Function


    ''' <summary>
    ''' Collects every row of qryGetAllAttachmentsForAssessment into an ArrayList of PhotoOperation,
    ''' one new object per row, in the order the query returns them. Unlike the single-row getters,
    ''' it also maps DisplayDefault.
    ''' </summary>
    Public Shared Function getAllAttachmentsForAssessment(ByVal AssessmentID As String) As ArrayList
        Dim AssessmentIDParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader
        Dim AssessmentCollection As ArrayList

        ' The list is created before the connection opens, so an assessment with no attachments
        ' yields an empty list, not Nothing.
        AssessmentCollection = New ArrayList

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qryGetAllAttachmentsForAssessment", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        AssessmentIDParam = New OleDbParameter
        AssessmentIDParam.ParameterName = "AssessmentID"
        AssessmentIDParam.Value = AssessmentID
        cmdAssessment.Parameters.Add(AssessmentIDParam)

        drAssessment = cmdAssessment.ExecuteReader


        Do While drAssessment.Read() = True

            ' A fresh object is made on each pass; reusing one object would leave every list entry
            ' pointing at the last row.
            Dim newPhoto As PhotoOperation
            newPhoto = New PhotoOperation
            With newPhoto
                If Not IsDBNull(drAssessment("AssessmentID")) Then
                    .AssessmentID = CStr(drAssessment("AssessmentID"))
                End If
                If Not IsDBNull(drAssessment("AttachmentID")) Then
                    .AttachmentID = CStr(drAssessment("AttachmentID"))
                End If
                If Not IsDBNull(drAssessment("Description")) Then
                    .Description = CStr(drAssessment("Description"))
                End If
                If Not IsDBNull(drAssessment("thePath")) Then
                    .Path = CStr(drAssessment("thePath"))
                End If
                If Not IsDBNull(drAssessment("theType")) Then
                    .Type = CBool(drAssessment("theType"))
                End If
                If Not IsDBNull(drAssessment("DisplayDefault")) Then
                    .DisplayDefault = CBool(drAssessment("DisplayDefault"))
                End If
            End With
            AssessmentCollection.Add(newPhoto)
        Loop

        drAssessment.Close()
        Finally
        conAssessment.Close()
        End Try
        ' Return sits after End Try, so it is reached only when the query and the loop finish
        ' without an exception.
        Return AssessmentCollection

    End Function

    ''' <summary>
    ''' Inserts one attachment row through qryAddAttachment. The parameters are added in the order
    ''' NewID, Desc, theType, thePath, AssessmentID, DisplayDefault, which should match the query's
    ''' own parameter order. DisplayDefault is False unless the caller passes True.
    ''' </summary>
    Public Shared Sub addPhoto(ByVal newID As String, ByVal Desc As String, ByVal AssessmentID As String, ByVal Type As Boolean, ByVal Path As String, Optional ByVal DisplayDefault As Boolean = False)
        Dim newIDParam As OleDbParameter
        Dim DescParam As OleDbParameter
        Dim TypeParam As OleDbParameter
        Dim PathParam As OleDbParameter
        Dim AssessmentIDParam As OleDbParameter
        Dim DisplayDefaultParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qryAddAttachment", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        newIDParam = New OleDbParameter
        newIDParam.ParameterName = "NewID"
        newIDParam.Value = newID
        cmdAssessment.Parameters.Add(newIDParam)

        DescParam = New OleDbParameter
        DescParam.ParameterName = "Desc"
        DescParam.Value = Desc
        cmdAssessment.Parameters.Add(DescParam)

        TypeParam = New OleDbParameter
        TypeParam.ParameterName = "theType"
        TypeParam.Value = Type
        cmdAssessment.Parameters.Add(TypeParam)

        PathParam = New OleDbParameter
        PathParam.ParameterName = "thePath"
        ' The path keeps its case, which a case-sensitive file system needs; the column compares
        ' without case. A Nothing path throws here, before the connection runs any query.
        PathParam.Value = Path.ToString
        cmdAssessment.Parameters.Add(PathParam)

        AssessmentIDParam = New OleDbParameter
        AssessmentIDParam.ParameterName = "AssessmentID"
        AssessmentIDParam.Value = AssessmentID
        cmdAssessment.Parameters.Add(AssessmentIDParam)

        DisplayDefaultParam = New OleDbParameter
        DisplayDefaultParam.ParameterName = "DisplayDefault"
        DisplayDefaultParam.Value = DisplayDefault
        cmdAssessment.Parameters.Add(DisplayDefaultParam)

        ' The reader is opened only to run the query and is closed at once; no rows are read from
        ' it.
        drAssessment = cmdAssessment.ExecuteReader

        drAssessment.Close()
        Finally
        conAssessment.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Maps the first row the same way as getDefaultPhotoByAssessmentID, but through
    ''' qryGetPhotoByAssessmentID, so which row comes first depends on that query. An empty result
    ''' again yields an empty PhotoOperation.
    ''' </summary>
    Public Shared Function getPhotoByAssessmentID(ByVal AssessmentID As String) As PhotoOperation
        Dim AssessmentIDParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qryGetPhotoByAssessmentID", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        AssessmentIDParam = New OleDbParameter
        AssessmentIDParam.ParameterName = "AssessmentID"
        AssessmentIDParam.Value = AssessmentID
        cmdAssessment.Parameters.Add(AssessmentIDParam)

        drAssessment = cmdAssessment.ExecuteReader

        Dim newPhoto As PhotoOperation
        newPhoto = New PhotoOperation
        If drAssessment.Read() Then
            With newPhoto
                If Not IsDBNull(drAssessment("AssessmentID")) Then
                    .AssessmentID = CStr(drAssessment("AssessmentID"))
                End If
                If Not IsDBNull(drAssessment("AttachmentID")) Then
                    .AttachmentID = CStr(drAssessment("AttachmentID"))
                End If
                If Not IsDBNull(drAssessment("Description")) Then
                    .Description = CStr(drAssessment("Description"))
                End If
                If Not IsDBNull(drAssessment("thePath")) Then
                    .Path = CStr(drAssessment("thePath"))
                End If
                If Not IsDBNull(drAssessment("theType")) Then
                    .Type = CBool(drAssessment("theType"))
                End If

            End With
        End If

        drAssessment.Close()
        Return newPhoto
        Finally
        conAssessment.Close()
        End Try

    End Function


    ''' <summary>
    ''' Looks up one attachment by assessment and path through qryGetPhotoByPath, adding
    ''' AssessmentID before Path. Unlike addPhoto and updPhoto, Path is passed as given, without
    ''' ToString.
    ''' </summary>
    Public Shared Function getPhotoByPath(ByVal AssessmentID As String, ByVal Path As String) As PhotoOperation
        Dim AssessmentIDParam As OleDbParameter
        Dim PathParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qryGetPhotoByPath", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        AssessmentIDParam = New OleDbParameter
        AssessmentIDParam.ParameterName = "AssessmentID"
        AssessmentIDParam.Value = AssessmentID
        cmdAssessment.Parameters.Add(AssessmentIDParam)

        PathParam = New OleDbParameter
        PathParam.ParameterName = "Path"
        PathParam.Value = Path
        cmdAssessment.Parameters.Add(PathParam)

        drAssessment = cmdAssessment.ExecuteReader

        Dim newPhoto As PhotoOperation
        newPhoto = New PhotoOperation
        If drAssessment.Read() Then
            With newPhoto
                If Not IsDBNull(drAssessment("AssessmentID")) Then
                    .AssessmentID = CStr(drAssessment("AssessmentID"))
                End If
                If Not IsDBNull(drAssessment("AttachmentID")) Then
                    .AttachmentID = CStr(drAssessment("AttachmentID"))
                End If
                If Not IsDBNull(drAssessment("Description")) Then
                    .Description = CStr(drAssessment("Description"))
                End If
                If Not IsDBNull(drAssessment("thePath")) Then
                    .Path = CStr(drAssessment("thePath"))
                End If
                If Not IsDBNull(drAssessment("theType")) Then
                    .Type = CBool(drAssessment("theType"))
                End If

            End With
        End If

        drAssessment.Close()
        Return newPhoto
        Finally
        conAssessment.Close()
        End Try

    End Function

    ''' <summary>
    ''' Changes a photo's description through qryUpdatePhotoDescription, choosing the row by path
    ''' and assessment. Parameters are added as Description, Path, AssessmentID, and that order
    ''' should match the query's. The caller gets no count of changed rows, so a path that matches
    ''' nothing goes unnoticed.
    ''' </summary>
    Public Shared Sub updPhoto(ByVal Description As String, ByVal AssessmentID As String, ByVal Path As String)
        Dim DescParam As OleDbParameter
        Dim AssessmentIDParam As OleDbParameter
        Dim PathParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qryUpdatePhotoDescription", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        DescParam = New OleDbParameter
        DescParam.ParameterName = "Description"
        DescParam.Value = Description
        cmdAssessment.Parameters.Add(DescParam)

        PathParam = New OleDbParameter
        PathParam.ParameterName = "Path"
        ' A Nothing path throws here.
        PathParam.Value = Path.ToString
        cmdAssessment.Parameters.Add(PathParam)

        AssessmentIDParam = New OleDbParameter
        AssessmentIDParam.ParameterName = "AssessmentID"
        AssessmentIDParam.Value = AssessmentID
        cmdAssessment.Parameters.Add(AssessmentIDParam)

        drAssessment = cmdAssessment.ExecuteReader

        drAssessment.Close()
        Finally
        conAssessment.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the attachment that matches both assessment and path through qryDeletePhotoByPath,
    ''' adding AssessmentID before Path. As with the other writers, nothing tells the caller whether
    ''' a row was removed.
    ''' </summary>
    Public Shared Sub delPhoto(ByVal AssessmentID As String, ByVal Path As String)
        Dim AssessmentIDParam As OleDbParameter
        Dim PathParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qryDeletePhotoByPath", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        AssessmentIDParam = New OleDbParameter
        AssessmentIDParam.ParameterName = "AssessmentID"
        AssessmentIDParam.Value = AssessmentID
        cmdAssessment.Parameters.Add(AssessmentIDParam)

        PathParam = New OleDbParameter
        PathParam.ParameterName = "Path"
        PathParam.Value = Path
        cmdAssessment.Parameters.Add(PathParam)

        drAssessment = cmdAssessment.ExecuteReader

        drAssessment.Close()
        Finally
        conAssessment.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Clears the default flag on a single attachment through qryRemoveDefault, keyed by attachment
    ''' ID rather than by assessment.
    ''' </summary>
    Public Shared Sub removeDefault(ByVal attachmentID As String)
        Dim AttachmentIDParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qryRemoveDefault", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        AttachmentIDParam = New OleDbParameter
        AttachmentIDParam.ParameterName = "attachmentID"
        AttachmentIDParam.Value = attachmentID
        cmdAssessment.Parameters.Add(AttachmentIDParam)

        drAssessment = cmdAssessment.ExecuteReader


        drAssessment.Close()
        Finally
        conAssessment.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sets the default flag on one attachment through qrySetDefault. This method makes no call to
    ''' clear another attachment's flag; removeDefault is the separate call for that.
    ''' </summary>
    Public Shared Sub setDefault(ByVal attachmentID As String)
        Dim AttachmentIDParam As OleDbParameter
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        cmdAssessment = New OleDbCommand("qrySetDefault", conAssessment)
        cmdAssessment.CommandType = CommandType.StoredProcedure

        AttachmentIDParam = New OleDbParameter
        AttachmentIDParam.ParameterName = "attachmentID"
        AttachmentIDParam.Value = attachmentID
        cmdAssessment.Parameters.Add(AttachmentIDParam)

        drAssessment = cmdAssessment.ExecuteReader


        drAssessment.Close()
        Finally
        conAssessment.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads every row of tblAttachment with a text query rather than a saved one, mapping the same
    ''' six fields as getAllAttachmentsForAssessment. Ordering by AssessmentID keeps each
    ''' assessment's attachments next to one another, while their order within a single assessment
    ''' is left to the database.
    ''' </summary>
    Public Shared Function getAllAttachments() As ArrayList

        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        Dim AssessmentCollection As New ArrayList

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        ' Because of SELECT *, the mapping below depends on the columns AssessmentID,
        ' AttachmentID, Description, thePath, theType and DisplayDefault existing in
        ' tblAttachment; reading a missing one throws.
        Dim strQuery As String = "Select * from tblAttachment Order By AssessmentID"
        cmdAssessment = New OleDbCommand(strQuery, conAssessment)
        cmdAssessment.CommandType = CommandType.Text
        drAssessment = cmdAssessment.ExecuteReader()

        Do While drAssessment.Read

            Dim newPhoto As PhotoOperation
            newPhoto = New PhotoOperation
            With newPhoto
                If Not IsDBNull(drAssessment("AssessmentID")) Then
                    .AssessmentID = CStr(drAssessment("AssessmentID"))
                End If
                If Not IsDBNull(drAssessment("AttachmentID")) Then
                    .AttachmentID = CStr(drAssessment("AttachmentID"))
                End If
                If Not IsDBNull(drAssessment("Description")) Then
                    .Description = CStr(drAssessment("Description"))
                End If
                If Not IsDBNull(drAssessment("thePath")) Then
                    .Path = CStr(drAssessment("thePath"))
                End If
                If Not IsDBNull(drAssessment("theType")) Then
                    .Type = CBool(drAssessment("theType"))
                End If
                If Not IsDBNull(drAssessment("DisplayDefault")) Then
                    .DisplayDefault = CBool(drAssessment("DisplayDefault"))
                End If
            End With
            AssessmentCollection.Add(newPhoto)
        Loop

        drAssessment.Close()
        Finally
        conAssessment.Close()
        End Try
        Return AssessmentCollection

    End Function

    ''' <summary>
    ''' Returns the same rows in the same order as getAllAttachments, but as a DataTable holding
    ''' every column of the table, with no mapping to PhotoOperation.
    ''' </summary>
    Public Shared Function getAllAttachmentsToDataTable() As DataTable
        Dim conAssessment As OleDbConnection
        Dim cmdAssessment As OleDbCommand
        Dim drAssessment As OleDbDataReader

        conAssessment = New OleDbConnection(ConnectionString("Local"))
        conAssessment.Open()
        Try
        Dim strQuery As String = "Select * from tblAttachment Order By AssessmentID"
        cmdAssessment = New OleDbCommand(strQuery, conAssessment)
        cmdAssessment.CommandType = CommandType.Text
        drAssessment = cmdAssessment.ExecuteReader()

        Dim dt As New DataTable

        ' Load copies all rows into memory before the Finally closes the connection, so the
        ' returned table stays usable after this method ends.
        dt.Load(drAssessment)
        drAssessment.Close()
        Return dt
        Finally
        conAssessment.Close()
        End Try

    End Function

End Class
