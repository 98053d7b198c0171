' Holds one postal code record as five string properties. An instance can be copied field by field
' from another, or fetched by code through ZipCodeInfoDB.
Option Strict Off
Option Explicit On

Public Class ZipCodeInfo

    Public Property ZipCodeID() As String


    Public Property ZipCode() As String

    Public Property PostalName() As String

    Public Property State() As String

    Public Property County() As String

    Sub New()

    End Sub

    ''' <summary>
    ''' Copies all five properties; passing Nothing throws when the With block reads them.
    ''' </summary>
    Sub New(ByVal ZipCodeInfo As ZipCodeInfo)
        With ZipCodeInfo
            Me.ZipCodeID = .ZipCodeID
            Me.ZipCode = .ZipCode

            Me.PostalName = .PostalName
            Me.State = .State
            Me.County = .County

        End With

    End Sub


    Shared Function getZipCodeInfo(ByVal wZipCode As String) As ZipCodeInfo
        Return ZipCodeInfoDB.getZipCodeInfo(wZipCode)
    End Function

End Class
