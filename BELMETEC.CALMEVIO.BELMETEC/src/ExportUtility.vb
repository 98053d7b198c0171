' Reads export data from the local OleDb database into DataSets, one DataTable per requested table
' name, and copies attachment files to an outgoing folder. Each Get...Set method walks the
' caller's table names and picks a fixed SQL text and a fixed index for each name. It reopens its
' connection and fills the DataSet with a table named by the caller's array at that index. The
' custom-field set is then given a database-type column and keyed on its first column. The
' assessment set first reads attachment rows to copy their files through CopyFile, then fills
' those rows as well.
Imports System.Data.OleDb
Imports System.IO
Public Class ExportUtility
    Inherits DataAccess

    ''' <summary>
    ''' Only tblCustomField has a query here, and it reads the whole table without a filter. Tables
    ''' must hold at least one name: with an empty array nothing is filled and DS.Tables(0) below
    ''' fails. An exception while filling is rethrown after the connection closes, so the column and
    ''' key steps are skipped.
    ''' </summary>
    Public Shared Function GetCustomFieldSet(ByRef Tables As String(), ByVal PropertyID As String, ByVal OUTGOINGDIRECTORY As String) As DataSet
        Dim Conn As New OleDbConnection(ConnectionString("Local"))
        Dim DS As New DataSet
        Dim sSQL As String = ""
        Dim intCounter As Integer = 0
        Try
            ' The filled table is named Tables(intCounter), the index fixed by the Select, not the
            ' loop position, so tblCustomField must sit at index 0. A name the Select does not
            ' list keeps the previous query and index and fills that table again; as the first
            ' name it leaves the SQL empty and the fill throws.
            For Each strTable As String In Tables
                Select Case strTable
                    Case "tblCustomField"
                        sSQL = "SELECT * FROM tblCustomField"
                        intCounter = 0
                End Select

                Dim emptyparams = 0
                ' Closing an already closed connection does nothing, so each table starts on a
                ' freshly opened connection; Fill leaves an already open connection open.
                Conn.Close()
                Conn.Open()
                Dim cmd As New OleDbCommand(sSQL, Conn)
                Dim da As New OleDbDataAdapter
                da.SelectCommand = cmd
                ' Fill creates a DataTable under this name if none exists, otherwise it appends
                ' the rows to the existing one.
                da.Fill(DS, Tables(intCounter))
                cmd.Dispose()
                da.Dispose()
            Next
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try


        '=============================================================================
        ' Brief Description: Insert the dataBaseType column again now that the update
        '                    to the standby database has been accomplished.
        '                    We need to insert a way to tell what kind of database 
        '                    this is during the read on the other end.  The database
        '                    type will be lost when the database is attached.
        '                    During the GetSourceDatabasePath() call at the reading end,
        '                    we test for column "dataBaseType" and store it's value
        '                    as "importDataBaseType".  Later, the call to ImportExchange
        '                    function ReplaceCustomChar() will be run against just
        '                    the importDataBaseType value.  If the importDataBaseType
        '                    is "Access", then the other end is not working with a 
        '                    SQL database and we will do no more work on the dataset
        '                    except change all occurences of "|" to "'"
        '=============================================================================

        Dim myColumn As DataColumn = New DataColumn()
        myColumn.DataType = System.Type.GetType("System.String")
        myColumn.ColumnName = "dataBaseType"
        ' Only the first table in the DataSet receives the column.
        DS.Tables(0).Columns.Add(myColumn)
        For Each dr As DataRow In DS.Tables(0).Rows
            ' Every row gets the same value, looked up again for each row; a table with no rows
            ' gets the column and no values.
            dr("dataBaseType") = DataBaseInfo.getDataBaseType().DataBaseType
        Next

        'now set the PK
        Dim pk As DataColumn() = New DataColumn(0) {}
        ' The first column becomes the key, so its values must be unique and non-null or setting
        ' PrimaryKey throws. The appended dataBaseType column is last, so it is never column 0.
        pk(0) = DS.Tables(0).Columns(0)
        DS.Tables(0).PrimaryKey = pk

        Return DS
    End Function
    ''' <summary>
    ''' Fills one table per listed property table, each limited to one PropertyID. Because indexes 0
    ''' to 9 are fixed, order matters: for Tables = {"tblPropertyAddress", "tblProperty"} the first
    ''' pass sets intCounter 1 and fills address rows into a table named Tables(1), tblProperty.
    ''' </summary>
    Public Shared Function GetPropertySet(ByRef Tables As String(), ByVal PropertyID As String, ByVal OUTGOINGDIRECTORY As String) As DataSet
        Dim Conn As New OleDbConnection(ConnectionString("Local"))
        Dim DS As New DataSet
        Dim sSQL As String = ""
        Dim intCounter As Integer = 0
        Try
            For Each strTable As String In Tables
                Select Case strTable
                    Case "tblProperty"
                        sSQL = "SELECT * FROM tblProperty WHERE tblProperty.PropertyID = ?"
                        intCounter = 0
                    Case "tblPropertyAddress"
                        sSQL = "SELECT * FROM tblPropertyAddress WHERE tblPropertyAddress.PropertyID = ?"
                        intCounter = 1
                    Case "tblOwnerAddress"
                        sSQL = "SELECT * FROM tblOwnerAddress WHERE tblOwnerAddress.PropertyID = ?"
                        intCounter = 2
                    Case "tblNFIPInfo"
                        sSQL = "SELECT * FROM tblNFIPInfo where tblNFIPInfo.PropertyID = ?"
                        intCounter = 3
                    Case "tblAdjustments"
                        sSQL = "SELECT * FROM tblAdjustments where tblAdjustments.PropertyID = ?"
                        intCounter = 4
                    Case "tblSquareFoot_Property"
                        sSQL = "SELECT tblSquareFoot_Property.* FROM tblSquareFoot_Property where tblSquareFoot_Property.PropertyID = ?"
                        intCounter = 5
                    Case "tblSquareShape_Property"
                        ' The shape tables are reached through tblSquareFoot_Property: a shape row
                        ' is returned when its SquareFootID belongs to a square-foot row of the
                        ' given property. The two shape queries that follow work the same way.
                        sSQL = "SELECT tblSquareShape_Property.* FROM (tblProperty INNER JOIN tblSquareFoot_Property ON tblProperty.PropertyID = tblSquareFoot_Property.PropertyID) INNER JOIN tblSquareShape_Property ON tblSquareFoot_Property.SquareFootID = tblSquareShape_Property.SquareFootID WHERE (((tblProperty.PropertyID)=?));"
                        intCounter = 6
                    Case "tblLShape_Property"
                        sSQL = "SELECT tblLShape_Property.* FROM (tblProperty INNER JOIN tblSquareFoot_Property ON tblProperty.PropertyID = tblSquareFoot_Property.PropertyID) INNER JOIN tblLShape_Property ON tblSquareFoot_Property.SquareFootID = tblLShape_Property.SquareFootID WHERE (((tblProperty.PropertyID)=?));"
                        intCounter = 7
                    Case "tblTShape_Property"
                        sSQL = "SELECT tblTShape_Property.* FROM (tblProperty INNER JOIN tblSquareFoot_Property ON tblProperty.PropertyID = tblSquareFoot_Property.PropertyID) INNER JOIN tblTShape_Property ON tblSquareFoot_Property.SquareFootID = tblTShape_Property.SquareFootID WHERE (((tblProperty.PropertyID)=?));"
                        intCounter = 8
                    Case "tblUShape_Property"
                        sSQL = "SELECT tblUShape_Property.* FROM (tblProperty INNER JOIN tblSquareFoot_Property ON tblProperty.PropertyID = tblSquareFoot_Property.PropertyID) INNER JOIN tblUShape_Property ON tblSquareFoot_Property.SquareFootID = tblUShape_Property.SquareFootID WHERE (((tblProperty.PropertyID)=?));"
                        intCounter = 9
                End Select

                Dim emptyparams = 0
                Conn.Close()
                Conn.Open()
                Dim cmd As New OleDbCommand(sSQL, Conn)
                ' OleDb binds by position to the single ?, not by name. Nothing is sent as an
                ' empty string so the parameter always carries a value.
                cmd.Parameters.AddWithValue("@PropertyID", If(PropertyID, ""))
                Dim da As New OleDbDataAdapter
                da.SelectCommand = cmd
                da.Fill(DS, Tables(intCounter))
                cmd.Dispose()
                da.Dispose()
            Next
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try

        Return DS
    End Function
    ''' <summary>
    ''' Same pattern as GetPropertySet for assessment tables with fixed indexes 0 to 16, each
    ''' filtered on AssessmentID. The shape tables join through tblSquareFoot_Assessment, and
    ''' OUTGOINGDIRECTORY receives the attachment files.
    ''' </summary>
    Public Shared Function GetAssessmentSet(ByRef Tables As String(), ByVal AssessmentID As String, ByVal OUTGOINGDIRECTORY As String) As DataSet
        Dim Conn As New OleDbConnection(ConnectionString("Local"))
        Dim DS As New DataSet
        Dim sSQL As String = ""
        Dim intCounter As Integer = 0
        Try
            For Each strTable As String In Tables
                Select Case strTable
                    Case "tblAssessment"
                        sSQL = "SELECT * FROM tblAssessment WHERE tblAssessment.AssessmentID = ?"
                        intCounter = 0
                    Case "tblAssessmentPreview"
                        sSQL = "SELECT * FROM tblAssessmentPreview WHERE tblAssessmentPreview.AssessmentID = ?"
                        intCounter = 1
                    Case "tblAssessment_CustomField"
                        sSQL = "SELECT * FROM tblAssessment_CustomField WHERE tblAssessment_CustomField.AssessmentID = ?"
                        intCounter = 2
                    Case "tblAssessment_Damage"
                        sSQL = "SELECT * FROM tblAssessment_Damage where tblAssessment_Damage.AssessmentID = ?"
                        intCounter = 3
                    Case "tblAssessment_Refinement"
                        sSQL = "SELECT * FROM tblAssessment_Refinement where tblAssessment_Refinement.AssessmentID = ?"
                        intCounter = 4
                    Case "tblAdditionalAdjustments"
                        sSQL = "SELECT * FROM tblAdditionalAdjustments WHERE tblAdditionalAdjustments.AssessmentID = ?"
                        intCounter = 5
                    Case "tblDepreciation"
                        sSQL = "SELECT * FROM tblDepreciation where tblDepreciation.AssessmentID = ?"
                        intCounter = 6
                    Case "tblInspector"
                        sSQL = "SELECT * FROM tblInspector where tblInspector.AssessmentID = ?"
                        intCounter = 7
                    Case "tblOutputSummary"
                        sSQL = "SELECT * FROM tblOutputSummary where tblOutputSummary.AssessmentID = ?"
                        intCounter = 8
                    Case "tblAssessmentOverride"
                        sSQL = "SELECT * FROM tblAssessmentOverride where tblAssessmentOverride.AssessmentID = ?"
                        intCounter = 9
                    Case "tblAttachment"
                        sSQL = "SELECT * FROM tblAttachment where tblAttachment.AssessmentID = ?"
                        intCounter = 10
                    Case "tblSquareFoot_Assessment"
                        sSQL = "SELECT tblSquareFoot_Assessment.* FROM tblSquareFoot_Assessment where tblSquareFoot_Assessment.AssessmentID = ?"
                        intCounter = 11
                    Case "tblLShape_Assessment"
                        sSQL = "SELECT tblLShape_Assessment.* FROM (tblAssessment INNER JOIN tblSquareFoot_Assessment ON tblAssessment.AssessmentID = tblSquareFoot_Assessment.AssessmentID) INNER JOIN tblLShape_Assessment ON tblSquareFoot_Assessment.SquareFootID = tblLShape_Assessment.SquareFootID WHERE (((tblAssessment.AssessmentID)=?));"
                        intCounter = 12
                    Case "tblSquareShape_Assessment"
                        sSQL = "SELECT tblSquareShape_Assessment.* FROM (tblAssessment INNER JOIN tblSquareFoot_Assessment ON tblAssessment.AssessmentID = tblSquareFoot_Assessment.AssessmentID) INNER JOIN tblSquareShape_Assessment ON tblSquareFoot_Assessment.SquareFootID = tblSquareShape_Assessment.SquareFootID WHERE (((tblAssessment.AssessmentID)=?));"
                        intCounter = 13
                    Case "tblTShape_Assessment"
                        sSQL = "SELECT tblTShape_Assessment.* FROM (tblAssessment INNER JOIN tblSquareFoot_Assessment ON tblAssessment.AssessmentID = tblSquareFoot_Assessment.AssessmentID) INNER JOIN tblTShape_Assessment ON tblSquareFoot_Assessment.SquareFootID = tblTShape_Assessment.SquareFootID WHERE (((tblAssessment.AssessmentID)=?));"
                        intCounter = 14
                    Case "tblUShape_Assessment"
                        sSQL = "SELECT tblUShape_Assessment.* FROM (tblAssessment INNER JOIN tblSquareFoot_Assessment ON tblAssessment.AssessmentID = tblSquareFoot_Assessment.AssessmentID) INNER JOIN tblUShape_Assessment ON tblSquareFoot_Assessment.SquareFootID = tblUShape_Assessment.SquareFootID WHERE (((tblAssessment.AssessmentID)=?));"
                        intCounter = 15
                    Case "tblSDEVersions"
                        sSQL = "SELECT tblSDEVersions.* FROM tblSDEVersions where tblSDEVersions.AssessmentID = ?"
                        intCounter = 16
                End Select

                Dim emptyparams = 0
                Conn.Close()
                Conn.Open()
                Dim cmd As New OleDbCommand(sSQL, Conn)
                cmd.Parameters.AddWithValue("@AssessmentID", If(AssessmentID, ""))

                ' Attachment rows are read twice: once through a reader to copy each file, then
                ' again by Fill into the DataSet.
                If strTable = "tblAttachment" Then
                    'Do this first to move over files based on AttachmentID and PropertyID
                    'each image file should range from Img_Prop_BDXXXXXXX_AttID
                    Dim dr As OleDbDataReader
                    dr = cmd.ExecuteReader()
                    While dr.Read()
                        ' CStr on a null thePath throws, which ends the whole export through the
                        ' rethrow below.
                        Dim PathString As String = CStr(dr.Item("thePath"))
                        Dim StartIndex As Integer = PathString.LastIndexOf("\"c)
                        Dim EndIndex As Integer = PathString.Length()
                        ' Keeps the text after the last backslash: for C:\Img\photo_5.jpg,
                        ' StartIndex is 6 and EndIndex 18, so Substring(7, 11) gives photo_5.jpg.
                        ' With no backslash, LastIndexOf returns -1 and the whole path is kept.
                        Dim FileName = PathString.Substring(StartIndex + 1, EndIndex - (StartIndex + 1))
                        ' CopyFile is an instance method, so an instance is made per row. Rows
                        ' with the same file name map to one destination, and the later copy
                        ' replaces the earlier.
                        Dim cls As New ExportUtility
                        cls.CopyFile(PathString, OUTGOINGDIRECTORY & "\" & FileName)
                        emptyparams += 1
                    End While
                    ' The reader must close before Fill runs the same command, since an OleDb
                    ' connection allows one open reader at a time.
                    dr.Close()
                End If

                Dim da As New OleDbDataAdapter
                da.SelectCommand = cmd
                da.Fill(DS, Tables(intCounter))
                cmd.Dispose()
                da.Dispose()
            Next
        Catch ex As Exception
            Throw ex
        Finally
            Conn.Close()
        End Try
        Return DS
    End Function
    ''' <summary>
    ''' FileInfo.CopyTo without the overwrite flag throws when the target exists, so an existing
    ''' target is deleted first. Any exception, such as a missing source or folder, is caught and
    ''' discarded, so the caller's loop continues.
    ''' </summary>
    Public Sub CopyFile(ByVal slocFile As String, ByVal sdesFile As String)
        Try
            Dim dFile As New FileInfo(slocFile)
            If File.Exists(sdesFile) = True Then
                File.Delete(sdesFile)
                dFile.CopyTo(sdesFile)
            Else
                dFile.CopyTo(sdesFile)
            End If
            dFile = Nothing
        Catch ex As Exception
        End Try
    End Sub
End Class
