''' <summary>
''' Holds one story row with an id and a type, filled only through StoryDB.getAllStorys.
''' </summary>
Public Class Story
	Private m_StoryID As Integer
	Private m_StoryType As String

	Public Property StoryID() As Integer
		Get
			Return m_StoryID
		End Get
		Set(ByVal Value As Integer)
			m_StoryID = Value
		End Set
	End Property
	Public Property StoryType() As String
		Get
			Return m_StoryType
		End Get
		Set(ByVal Value As String)
			m_StoryType = Value
		End Set
	End Property

	Public Sub New()
		'Simply inherits the instance of our parent
		MyBase.New()
	End Sub

#Region "CLONER CONSTRUCTOR"
	'Useful when working with our objects or passing them around our code
	Public Sub New(ByVal Story As Story)
		With Story
			m_StoryID = .StoryID
			m_StoryType = .StoryType
		End With
	End Sub
#End Region

#Region "Get All Storys"
	''' <summary>
	''' Copies StoryDB's ArrayList into a typed StoryCollection. Every element must be a Story, or
	''' the For Each conversion throws.
	''' </summary>
	Public Shared Function getAllStorys() As StoryCollection
		Dim TempStorys As New ArrayList
		TempStorys = StoryDB.getAllStorys
		Dim Storys As New StoryCollection
		Dim Story As Story
		For Each Story In TempStorys
			Storys.add(Story)
		Next
		Return Storys
	End Function
#End Region
End Class
