Option Strict Off
Option Explicit On

''' <summary>
''' A record for one depreciation entry of an assessment, with shared helpers that hand off to
''' DepreciationDB.
''' </summary>
Public Class Depreciation

    ''' <summary>
    ''' DepreciationID and AssessmentID are kept as text, though getDepreciation and
    ''' deleteDepreciation take an Integer ID. With Option Strict Off the number converts
    ''' implicitly, so ID 42 is stored as "42".
    ''' </summary>
    Private m_DepreciationID As String
    Private m_AssessmentID As String
    Private m_DepreciationValueID As Integer
    Private m_ReferenceDocument As String
    Private m_PublicationDate As String
    Private m_Explanation As String
    Private m_DepreciationValue As Double
    
    Public Property DepreciationID() As String
        Get
            Return m_DepreciationID
        End Get
        Set(ByVal Value As String)
            m_DepreciationID = Value
        End Set
    End Property
    Public Property AssessmentID() As String
        Get
            Return m_AssessmentID
        End Get
        Set(ByVal Value As String)
            m_AssessmentID = Value
        End Set
    End Property
    Public Property DepreciationValueID() As Integer
        Get
            Return m_DepreciationValueID
        End Get
        Set(ByVal Value As Integer)
            m_DepreciationValueID = Value
        End Set
    End Property
    Public Property ReferenceDocument() As String
        Get
            Return m_ReferenceDocument
        End Get
        Set(ByVal Value As String)
            m_ReferenceDocument = Value
        End Set
    End Property
    Public Property PublicationDate() As String
        Get
            Return m_PublicationDate
        End Get
        Set(ByVal Value As String)
            m_PublicationDate = Value
        End Set
    End Property
    Public Property Explanation() As String
        Get
            Return m_Explanation
        End Get
        Set(ByVal Value As String)
            m_Explanation = Value
        End Set
    End Property
    Public Property DepreciationValue() As Double
        Get
            Return m_DepreciationValue
        End Get
        Set(ByVal Value As Double)
            m_DepreciationValue = Value
        End Set
    End Property
	
	''' <summary>
	''' Copies all seven fields from another Depreciation. Passing Nothing throws at the With block.
	''' </summary>
	Public Sub New(ByVal Depreciation As Depreciation)
		
		With Depreciation
			
			m_DepreciationID = .DepreciationID
            m_AssessmentID = .AssessmentID
            m_DepreciationValueID = .DepreciationValueID
            m_ReferenceDocument = .ReferenceDocument
            m_PublicationDate = .PublicationDate
			m_Explanation = .Explanation
            m_DepreciationValue = .DepreciationValue
		End With
	End Sub
	
	''' <summary>
	''' Leaves the text fields at Nothing and the numbers at 0. DepreciationDB hands back an object
	''' built this way when no row matches, so callers see an empty record instead of Nothing.
	''' </summary>
	Public Sub New()
	End Sub
	
	''' <summary>
	''' Returns a fresh copy of the object DepreciationDB loaded from the local database, so the
	''' caller never holds the instance the data layer built.
	''' </summary>
	Public Shared Function getDepreciation(ByVal DepreciationID As Integer) As Depreciation
		
        Dim aDepreciation As Depreciation = DepreciationDB.getDepreciation(DepreciationID)
		' DepreciationDB.getDepreciation always returns an object, an empty one when no row
		' matches, so the copy below never receives Nothing.
		getDepreciation = New Depreciation(aDepreciation) 
	End Function

	Public Shared Sub updDepreciation(ByVal theDepreciation As Depreciation)

		' The variable is never assigned. updDepreciation is Shared on DepreciationDB, and Visual
		' Basic does not evaluate the qualifying expression of a shared call reached through an
		' instance. The call therefore runs on the type and does not throw. The same holds in
		' insertDepreciation and deleteDepreciation below.
		Dim theCollection As DepreciationDB
        thecollection.updDepreciation(theDepreciation)

    End Sub
	
	''' <summary>
	''' Inserts into the local database. DepreciationDB sends missing text fields as empty strings,
	''' so they read back as "" rather than Nothing.
	''' </summary>
	Public Shared Sub insertDepreciation(ByVal WorkDepreciation As Depreciation)

		Dim theCollection As DepreciationDB
        theCollection.insertDepreciation(WorkDepreciation)

    End Sub
	
	Public Shared Sub deleteDepreciation(ByVal DepreciationID As Integer)

		Dim theCollection As DepreciationDB
		theCollection.deleteDepreciation(DepreciationID)

    End Sub

	''' <summary>
	''' Searches only the local database. When the assessment has several rows, only the first one
	''' read is returned.
	''' </summary>
	Public Shared Function getDepreciation_AssessmentID(ByVal AssessmentID As String) As Depreciation

		Dim aDepreciation As Depreciation = DepreciationDB.getDepreciation_AssessmentID(AssessmentID)
		' DepreciationDB.getDepreciation_AssessmentID also returns an empty object rather than
		' Nothing when the assessment has no row.
		getDepreciation_AssessmentID = New Depreciation(aDepreciation)

    End Function

End Class
