' Holds the import form's state fields, constructor and disposal; the constructor only builds the
' designer components, and Dispose frees them before the base form cleans up.
Imports System.Data.OleDb
Imports ZenveNor.DataObjects
Imports ZenveNor.UTILITY_FUNCTIONS

Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers run before the constructor body, so this screen position is taken once,
    ''' before InitializeComponent, and does not follow later moves of the form.
    ''' </summary>
    Dim ScreenPos As System.Drawing.Point = Me.PointToScreen(New System.Drawing.Point(0, 0))
    Dim thePoint As New Point
    Dim theCheckDataSet As New DataSet
    Dim theDataTable As New DataTable
    Dim importDataTable As New DataTable
    Dim stopEvents As Boolean = False
    Dim madeColumns As Boolean = False
    ''' <summary>
    ''' The trailing dollar sign is how the OleDb Excel providers name a worksheet as a table.
    ''' </summary>
    Dim sheetName As String = "Sheet1$"
    Dim htSavedFields As New Hashtable
    Dim theDirectionHash As New Hashtable
    Dim theUnitHash As New Hashtable
    Dim commonUnitHash As New Hashtable
    Public userStateID As Integer = -1
    Public userCounty As Integer = -1
    Public selPath As String = ""
    Dim recordCount As Integer = 0
    Private Custom1Field As New BELMETEC.CALMEVIO.BELMETEC.CustomField
    Private Custom2Field As New BELMETEC.CALMEVIO.BELMETEC.CustomField
    Private Custom3Field As New BELMETEC.CALMEVIO.BELMETEC.CustomField
    ''' <summary>
    ''' My.Forms gives the shared default instance, not a new form.
    ''' </summary>
    Dim thePopup As Object = My.Forms.frmProcessing
    Dim theMappings As New Hashtable
    Dim skipName As Boolean = False

    'Required by the Windows Form Designer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose, not from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
