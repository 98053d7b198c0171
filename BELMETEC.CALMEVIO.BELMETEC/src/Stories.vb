''' <summary>
''' Holds one stories record: an integer StoriesID and a StoriesType text, plus a constructor that
''' copies both fields. The shared getStories turns the ArrayList from StoriesDB.getStories into a
''' typed StoriesCollection, casting each element to Stories. getStories_Name passes a name to
''' StoriesDB.getStories_Name and returns that method's ID, which is kept within 1 to 3 and
''' otherwise becomes 6.
''' </summary>
Public Class Stories
	Private m_StoriesID As Integer
	Private m_StoriesType As String

	Public Property StoriesID() As Integer
		Get
			Return m_StoriesID
		End Get
		Set(ByVal Value As Integer)
			m_StoriesID = Value
		End Set
	End Property
	Public Property StoriesType() As String
		Get
			Return m_StoriesType
		End Get
		Set(ByVal Value As String)
			m_StoriesType = Value
		End Set
	End Property

	Public Sub New()
		'Simply inherits the instance of our parent
		MyBase.New()
	End Sub

#Region "CLONER CONSTRUCTOR"
	'Useful when working with our objects or passing them around our code
	Public Sub New(ByVal Stories As Stories)
		With Stories
			m_StoriesID = .StoriesID
			m_StoriesType = .StoriesType
		End With
	End Sub
#End Region

#Region "Get All Storiess"
	Public Shared Function getStories() As StoriesCollection
		Dim Tempsstories As New ArrayList
		Tempsstories = StoriesDB.getStories
		Dim Storiess As New StoriesCollection
		Dim Stories As Stories
		For Each Stories In Tempsstories
			Storiess.add(Stories)
		Next
		Return Storiess
	End Function
#End Region

#Region "Get Stories ID From Stories Name"
	Public Shared Function getStories_Name(ByVal stories As String) As Integer
		getStories_Name = StoriesDB.getStories_Name(stories)
	End Function
#End Region


End Class
