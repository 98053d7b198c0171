' A dialog that lets the user pick one property from a set of candidate matches. Before the form
' loads, the caller fills theHash with property IDs mapped to match percentages. On load, each
' entry becomes a grid row showing the percentage and an address looked up through TheProperty,
' StreetSuffix and State. Closing through either button leaves the chosen ID, or an empty string,
' in ReturnID for the caller to read.
Imports BELMETEC.CALMEVIO.BELMETEC

Public Class frmSelectProperty
    ''' <summary>
    ''' Keys are property IDs, read as strings; values are percentages on a 0–100 scale. Load reads
    ''' this only once, so it must be filled before the form is shown.
    ''' </summary>
    Public theHash As New Hashtable
    ''' <summary>
    ''' Holds the first checked row's ID, or an empty string when the user picks no property.
    ''' </summary>
    Public ReturnID As String


    Private Sub frmSelectProperty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtsource As DataTable
        Dim dr As DataRow
        Dim myentry As DictionaryEntry
        Dim propertyItem As TheProperty

        dtsource = Me.CreateDataTable()

        For Each myentry In theHash
            propertyItem = New TheProperty

            propertyItem = TheProperty.getTheProperty(CStr(myentry.Key))

            dr = dtsource.NewRow
            dr("Checked") = False
            dr("theID") = myentry.Key
            ' Dividing by 100 suits the percent format, which multiplies by 100 again; for
            ' example, 87.5 becomes 0.875 and displays as "87.5%".
            dr("Percentage") = String.Format("{0:0.0%}", myentry.Value / 100)
            ' The address lines, street suffix text, city, state name and zip are joined with
            ' single spaces, and the suffix and state are looked up by their IDs.
            dr("Address") = propertyItem.ThePropertyAddress.AddressLine1 + " " + propertyItem.ThePropertyAddress.AddressLine2 + " " + StreetSuffix.getStreetSuffix(propertyItem.ThePropertyAddress.StreetSuffixID).StreetSuffix + " " + _
                            propertyItem.ThePropertyAddress.City + " " + State.getState(propertyItem.ThePropertyAddress.StateID).State + " " + propertyItem.ThePropertyAddress.Zip

            dtsource.Rows.Add(dr)
        Next
        UltraGrid1.DataSource = dtsource
        UltraGrid1.DataBind()

        ' The grid has no bands or columns until data is bound, so this layout setup must come
        ' after DataBind.
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Checked").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns("Checked").ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always

        ' These indexes follow the column order in CreateDataTable: Checked, theID (hidden),
        ' Percentage, Address and UniqueValue.
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Check to Select"
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(0).Width = 105

        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(1).Hidden = True

        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Percent Match"
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(2).Width = 105

        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(3).Width = 315

        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(4).Header.Caption = "The Unique Value"
        Me.UltraGrid1.DisplayLayout.Bands(0).Columns(4).Width = 105

    End Sub
    ''' <summary>
    ''' The column order matters, because the click handler reads cells 0 and 1 by position.
    ''' </summary>
    Private Function CreateDataTable() As DataTable
        Dim ColChecked As New DataColumn("Checked")
        ColChecked.DataType = Type.GetType("System.Boolean")

        Dim ColTheID As New DataColumn("theID")
        ColTheID.DataType = Type.GetType("System.String")

        Dim ColPercentage As New DataColumn("Percentage")
        ColPercentage.DataType = Type.GetType("System.String")

        Dim colAddress As New DataColumn("Address")
        colAddress.DataType = Type.GetType("System.String")

        Dim colUniqueValue As New DataColumn("UniqueValue")
        colUniqueValue.DataType = Type.GetType("System.String")

        Dim DT_Selected As New DataTable

        DT_Selected.Columns.Add(ColChecked)
        DT_Selected.Columns.Add(ColTheID)
        DT_Selected.Columns.Add(ColPercentage)
        DT_Selected.Columns.Add(colAddress)
        DT_Selected.Columns.Add(colUniqueValue)
        Return DT_Selected
    End Function

    Private Sub btUseSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUseSelect.Click
        Dim thisrow As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim selectedProperty As String = ""
        For Each thisrow In UltraGrid1.Rows
            ' If several rows are checked, only the first one in grid order is used.
            If thisrow.Cells(0).Value = True Then
                selectedProperty = thisrow.Cells(1).Value
                Exit For
            End If
        Next
        ' With no row checked, the ID stays empty, so the dialog warns the user and stays open.
        If selectedProperty.Length < 1 Then
            MsgBox("Please select a Property", MsgBoxStyle.Information, "Select Property")
            Exit Sub
        End If
        ReturnID = selectedProperty
        Me.Close()

    End Sub

    Private Sub btNoProerty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNoProerty.Click
        ReturnID = ""
        Me.Close()
    End Sub
End Class
