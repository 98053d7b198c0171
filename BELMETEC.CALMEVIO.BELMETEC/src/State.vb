' Holds one state row (ID, abbreviation and name) and offers shared lookups that delegate to
' StateDB. Results are either copied into new State objects or passed straight through as IDs.
Imports System.Data.OleDB

Public Class State
	Private m_StateID As Integer
	Private m_StateAbb As String
	Private m_State As String

	Public Property StateID() As Integer
		Get
			Return m_StateID
		End Get
		Set(ByVal Value As Integer)
			m_StateID = Value
		End Set
	End Property
	Public Property StateAbb() As String
		Get
			Return m_StateAbb
		End Get
		Set(ByVal Value As String)
			m_StateAbb = Value
		End Set
	End Property
	Public Property State() As String
		Get
			Return m_State
		End Get
		Set(ByVal Value As String)
			m_State = Value
		End Set
	End Property

	Public Sub New()
		'Simply inherits the instance of our parent
		MyBase.New()
	End Sub

#Region "CLONER CONSTRUCTOR"
	'Useful when working with our objects or passing them around our code
	Public Sub New(ByVal State As State)
		' Copies the given State field by field; State must not be Nothing.
		With State
			m_StateID = .StateID
			m_StateAbb = .StateAbb
			m_State = .State
		End With
	End Sub
#End Region

#Region "ID CONSTRUCTOR - Returns instance based on ID"
	'Useful for instances in which bring our instance from the DB based on ID
	Public Sub New(ByVal StateID As Integer)
		' Loads by ID through StateDB.getState. When no row matches, getState returns a blank
		' State, so the fields stay at 0 and Nothing.
		Dim TheState As New State
		TheState = StateDB.getState(StateID)

		With TheState
			m_StateID = .StateID
			m_StateAbb = .StateAbb
			m_State = .State
		End With
	End Sub
#End Region

#Region "Get State"
	''' <summary>
	''' Wraps StateDB's result in the copying constructor, so the caller receives its own State
	''' instance.
	''' </summary>
	Public Shared Function getState(ByVal StateID As Integer) As State
		Return New State(StateDB.getState(StateID))
	End Function
#End Region

#Region "Get States"
	Public Shared Function getStates() As StateCollection
		' For Each casts each ArrayList element to State, and the typed collection keeps StateDB's
		' order.
		Dim Tempstates As New ArrayList
		Tempstates = StateDB.getStates
		Dim States As New StateCollection
		Dim TheState As State
		For Each TheState In Tempstates
			States.add(TheState)
		Next
		Return States
	End Function
#End Region

#Region "Get State ID - Returns state ID based on state name"
	''' <summary>
	''' StateDB returns the ID as text, which is converted here to Integer; a name with no match
	''' comes back as 60.
	''' </summary>
	Public Shared Function getState_Name(ByVal State As String) As Integer
		getState_Name = StateDB.getState_Name(State)
	End Function
#End Region

#Region "Get State Abb - Returns state ID"
	Public Shared Function getState_Abb(ByVal State As String) As Integer
		getState_Abb = StateDB.getState_Abb(State)
	End Function
#End Region


End Class
