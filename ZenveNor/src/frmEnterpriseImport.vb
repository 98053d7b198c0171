' Declares one part of a partial Windows Forms class marked as designer-generated: Infragistics
' group boxes and buttons held in WithEvents fields, plus private and public fields that hold the
' form's state, with no methods of its own.
Imports System.Windows.Forms.Form
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports BELMETEC
Imports System.ComponentModel

Imports Microsoft.ApplicationBlocks.ExceptionManagement

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid.ExcelExport

Imports Infragistics.Win.UltraWinEditors

Imports Infragistics.Win.Misc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEnterpriseImport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these controls WithEvents lets methods of the class attach to their events with
    ''' Handles clauses, and assigning a new control to one of these fields moves those handlers to
    ''' the new control.
    ''' </summary>
    Friend WithEvents GroupBox29 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox30 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox20 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox17 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox24 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox13 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox18 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox16 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox28 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox19 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox15 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox12 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox23 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents GroupBox14 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btAddField As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btRemoveCF2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btRemoveCF1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btFormatCSV As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btCSVImport As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btGetTable As Infragistics.Win.Misc.UltraButton

    ''' <summary>
    ''' Dim at class level makes these fields private; until they are assigned, the Integers start
    ''' at 0 and the String and String array fields start at Nothing.
    ''' </summary>
    Dim xCor As Integer
    Dim yCor As Integer
    Private OriginalFileLocation As String
    Private OriginalFileName As String

    Dim theInputString As String()
    Dim finalHeaders As String()
    ''' <summary>
    ''' Unlike the Dim fields around it, this field is Public, so code outside the class can read or
    ''' set it.
    ''' </summary>
    Public NewCustomID As Integer
    Dim addressOtherPart As String

    Dim theHeaders As String()
    Dim excelNumberOFColumns As Integer

    ''' <summary>
    ''' This field is also Public, so other classes can set it; it stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Public DataBaseID As String
    Dim theParse As String

    Dim theMessage As frmMessage

    ''' <summary>
    ''' Like any Boolean field, this one starts False until code in the class sets it.
    ''' </summary>
    Dim didCFCheck As Boolean

    Dim theCustom1Name As String
    Dim theCustom2Name As String
    Dim theCustom3Name As String

    Dim FailedSavesCount As Integer
    Dim theConfirm As frmConfirm

    Dim AddressParse As Integer

End Class
