' Holds the control fields and form-level state for a residential property entry window, a partial
' class derived from Form; the WithEvents controls let handlers in this class bind through Handles
' clauses, and the public fields let callers set identifiers, flags and error providers directly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNewResidential
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, assigning a new control to one unhooks its Handles handlers
    ''' from the old instance and hooks them to the new one.
    ''' </summary>
    Friend WithEvents tbLastName As System.Windows.Forms.TextBox
    Friend WithEvents tbFirstName As System.Windows.Forms.TextBox
    Friend WithEvents cbOwnerCounty As System.Windows.Forms.ComboBox
    Friend WithEvents tbCareOf As System.Windows.Forms.TextBox
    Friend WithEvents tbOwnerPhone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cbOwnerState As System.Windows.Forms.ComboBox
    Friend WithEvents cbOwnerStreetSuffix As System.Windows.Forms.ComboBox
    Friend WithEvents tbOwnerZip As System.Windows.Forms.TextBox
    Friend WithEvents tbOwnerCity As System.Windows.Forms.TextBox
    Friend WithEvents tbOwnerAddressLine2 As System.Windows.Forms.TextBox
    Friend WithEvents tbOwnerAddressLine1 As System.Windows.Forms.TextBox
    Friend WithEvents tbOwnerLastName As System.Windows.Forms.TextBox
    Friend WithEvents tbOwnerFirstName As System.Windows.Forms.TextBox
    Friend WithEvents btCalculator As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbDepreciationRating As System.Windows.Forms.ComboBox
    Friend WithEvents pbHelpStories As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' These are public fields, not properties, so any caller can change them with no validation or
    ''' notification.
    ''' </summary>
    Public CheckLatLong As Boolean
    Public DataBaseID As String
    Public ErrorProvider1 As MyErrorProvider
    Public ErrorProvider2 As MyErrorProvider
    Public ErrorProvider3 As MyErrorProvider
    Public PropertyID As String
    ''' <summary>
    ''' Until assigned, these Booleans are False and the Double is 0, by Visual Basic default
    ''' initialization.
    ''' </summary>
    Private FromHandleAdjustments As Boolean
    Private PreviousSelectedResType As Integer
    Private StopEvents As Boolean
    Private theMessage As frmMessage
    Private popup As frmProcessing

    Private guidForToolStrip As String

    Public RelateAssignment As Boolean
    Private DepreciationFactor As Double

    Private loadingDepreciation As Boolean

    ''' <summary>
    ''' Handlers must match the delShowHelp delegate's signature; raising this event with no handler
    ''' attached does nothing.
    ''' </summary>
    Public Event ShowHelp As delShowHelp

End Class
