' Holds the state of a Windows Forms form as plain fields: public flags, identifiers and three
' error providers that any code holding the form instance can read or set, plus private
' identifiers and Boolean switches that only this class can reach.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewCommercial
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Until assigned, public Booleans start as False and Strings as Nothing, so callers see those
    ''' defaults before anything sets them.
    ''' </summary>
    Public CheckLatLong As Boolean
    Public DataBaseID As String
    Public ErrorProvider1 As MyErrorProvider
    Public ErrorProvider2 As MyErrorProvider
    Public ErrorProvider3 As MyErrorProvider
    Public IsComplete As Boolean
    Public PropertyID As String

    ''' <summary>
    ''' Integer fields start at zero and Booleans at False until the class assigns them.
    ''' </summary>
    Private CountyID As Integer
    Private FromHandleAdjustments As Boolean
    Private GroupID As Integer
    Private IsNewProperty As Boolean
    Private IsWriteable As Boolean
    Private MailingCountyID As Integer
    Private PreviousGroupID As Integer
    Private RequiresSave As Boolean
    Private StopEvents As Boolean
    Private TheAdditionalAdjustmentsID As String
    Private TheAssessmentPreviewID As String
    Private TheSquareFootType As String
    Private WorkIsWriteable As Boolean

    Private FromDepreciationLoad As Boolean
    Private StopDepreciation As Boolean
    Private fromDateChange As Boolean
    Private setValue As Boolean
    Private guidForToolStrip As String
    Private popup As frmProcessing
    Public RelateAssignment As Boolean
    Private DepreciationFactor As Double
    Private loadingDepreciation As Boolean
End Class
