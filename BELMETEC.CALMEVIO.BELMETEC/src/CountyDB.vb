' Loads county records from the "Local" database through named stored queries over OleDb,
' returning either one County, a CountyCollection or a bare CountyID. Each shared method follows
' the same sequence: open a connection inside a Using block, build a StoredProcedure command, add
' its parameters, read rows, and copy only non-null columns onto a new County. Lookups that match
' no row hand back a County with default fields, or zero, rather than Nothing. The constructor
' only passes through to DataAccess, so callers use the shared methods directly.
Imports System.Data.OleDb

Public Class CountyDB
  Inherits DataAccess

  Public Sub New()
    MyBase.New()
  End Sub

  Public Shared Function getCountyByStateID(ByVal StateID As Integer) As CountyCollection
    Dim theCounties As New CountyCollection
    Dim theParam As OleDbParameter
    Dim theCommand As OleDbCommand
    ' The Using block disposes the connection even if the query throws, so the explicit Close
    ' calls below are not the only cleanup path.
    Using theConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
    theConnection.Open()
    theCommand = New OleDbCommand("qryGetCountyByStateID", theConnection)
    theCommand.CommandType = CommandType.StoredProcedure
    theParam = New OleDbParameter
    theParam.ParameterName = "StateID"
    theParam.Value = StateID
    ' OleDb binds parameters by position, not by ParameterName, so the order of Add calls must
    ' match the order of the stored query's parameters.
    theCommand.Parameters.Add(theParam)
    Dim theReader As OleDbDataReader = theCommand.ExecuteReader
    While theReader.Read
      ' Declared As Object, so the property assignments below are resolved at run time and the
      ' reader values are converted implicitly, unlike the CInt and CStr calls used in getCounty.
      ' Only CountyID and County are read here, so each returned County keeps the default StateID.
      Dim theCounty As Object = New County
      With theCounty
        If Not IsDBNull(theReader("CountyID")) Then
          .CountyID = theReader("CountyID")
        End If
        If Not IsDBNull(theReader("County")) Then
          .County = theReader("County")
        End If
      End With
      theCounties.add(theCounty)
    End While
    theReader.Close()
    theConnection.Close()
    End Using
    Return theCounties
  End Function

  Public Shared Function getCounty(ByVal CountyID As Integer) As County
    Dim theParam As OleDbParameter
    Dim theCommand As OleDbCommand
    Using theConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
    theConnection.Open()
    theCommand = New OleDbCommand("qryGetCountyByID", theConnection)
    theCommand.CommandType = CommandType.StoredProcedure
    theParam = New OleDbParameter
    theParam.ParameterName = "CountyID"
    theParam.Value = CountyID
    theCommand.Parameters.Add(theParam)
    Dim theReader As OleDbDataReader = theCommand.ExecuteReader
    ' Created before Read, so a CountyID with no matching row still returns a County whose fields
    ' hold their defaults, never Nothing.
    Dim theCounty As New County
    If theReader.Read Then
      With theCounty
        If Not IsDBNull(theReader("CountyID")) Then
          .CountyID = CInt(theReader("CountyID"))
        End If
        If Not IsDBNull(theReader("County")) Then
          .County = CStr(theReader("County"))
        End If
        If Not IsDBNull(theReader("StateID")) Then
          .StateID = CInt(theReader("StateID"))
        End If
      End With
    End If
    theReader.Close()
    theConnection.Close()
    ' Returning inside Using still disposes the connection when the method exits.
    Return theCounty
    End Using
  End Function

  ''' <summary>
  ''' Returns 0 when nothing matches. With several matching rows, the loop overwrites the result
  ''' each time, so the last row wins: rows with CountyID 12 then 15 return 15.
  ''' </summary>
  Public Shared Function getCountyID_StateID(ByVal theStateID As Integer, ByVal CountyName As String) As Integer
    Dim theCountyID As Integer = 0
    Dim theStateParam, theNameParam As OleDbParameter
    Dim theCommand As OleDbCommand
    Dim theReader As OleDbDataReader
    Using theConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
    theConnection.Open()
    theCommand = New OleDbCommand("qryGetCountyIDByStateIDandName", theConnection)
    theCommand.CommandType = CommandType.StoredProcedure
    ' The state parameter is added before the name parameter because OleDb binds them by position;
    ' swapping the Add calls would send the county name into the state slot.
    theStateParam = New OleDbParameter
    theStateParam.ParameterName = "theStateID"
    theStateParam.Value = theStateID
    theCommand.Parameters.Add(theStateParam)
    theNameParam = New OleDbParameter
    theNameParam.ParameterName = "CountyName"
    theNameParam.Value = CountyName
    theCommand.Parameters.Add(theNameParam)
    theReader = theCommand.ExecuteReader
    While theReader.Read
      If Not IsDBNull(theReader("CountyID")) Then
        theCountyID = CInt(theReader("CountyID"))
      End If
    End While
    theReader.Close()
    theConnection.Close()
    End Using
    Return theCountyID
  End Function

  Public Shared Function getCountyByCountyName(ByVal CountyName As String) As County
    Dim theParam As OleDbParameter
    Dim theCommand As OleDbCommand
    Using theConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
    theConnection.Open()
    theCommand = New OleDbCommand("qryGetCountyByName", theConnection)
    theCommand.CommandType = CommandType.StoredProcedure
    theParam = New OleDbParameter
    theParam.ParameterName = "CountyName"
    theParam.Value = CountyName
    theCommand.Parameters.Add(theParam)
    Dim theReader As OleDbDataReader = theCommand.ExecuteReader
    ' Only CountyID is copied from the row, so County and StateID on the result stay at their
    ' defaults even when a match is found.
    Dim theCounty As New County
    If theReader.Read Then
      With theCounty
        If Not IsDBNull(theReader("CountyID")) Then
          .CountyID = CInt(theReader("CountyID"))
        End If
      End With
    End If
    theReader.Close()
    theConnection.Close()
    Return theCounty
    End Using
  End Function

  ''' <summary>
  ''' Both the county and the state are matched as strings. Only the first returned row is used, so
  ''' duplicate matches are silently reduced to one.
  ''' </summary>
  Public Shared Function getCountyByCountyNameAndState(ByVal theCounty As String, ByVal theState As String) As County
    Dim theCountyParam, theStateParam As OleDbParameter
    Dim theCommand As OleDbCommand
    Using theConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
    theConnection.Open()
    theCommand = New OleDbCommand("qryGetCountyByNameAndState", theConnection)
    theCommand.CommandType = CommandType.StoredProcedure
    theCountyParam = New OleDbParameter
    theCountyParam.ParameterName = "theCounty"
    theCountyParam.Value = theCounty
    theCommand.Parameters.Add(theCountyParam)
    theStateParam = New OleDbParameter
    theStateParam.ParameterName = "theState"
    theStateParam.Value = theState
    theCommand.Parameters.Add(theStateParam)
    Dim theReader As OleDbDataReader = theCommand.ExecuteReader
    Dim theFoundCounty As New County
    If theReader.Read Then
      With theFoundCounty
        If Not IsDBNull(theReader("CountyID")) Then
          .CountyID = CInt(theReader("CountyID"))
        End If
        If Not IsDBNull(theReader("County")) Then
          .County = CStr(theReader("County"))
        End If
        If Not IsDBNull(theReader("StateID")) Then
          .StateID = CInt(theReader("StateID"))
        End If
      End With
    End If
    theReader.Close()
    theConnection.Close()
    Return theFoundCounty
    End Using
  End Function

  ''' <summary>
  ''' Takes no parameters and returns every row in the order the query yields it. Unlike
  ''' getCountyByStateID, it also fills StateID, and as there it assigns through an Object
  ''' reference.
  ''' </summary>
  Public Shared Function getAllCounties() As CountyCollection
    Dim theCounties As New CountyCollection
    Dim theCommand As OleDbCommand
    Using theConnection As New OleDbConnection(DataAccess.ConnectionString("Local"))
    theConnection.Open()
    theCommand = New OleDbCommand("qryGetAllCounties", theConnection)
    theCommand.CommandType = CommandType.StoredProcedure
    Dim theReader As OleDbDataReader = theCommand.ExecuteReader
    While theReader.Read
      Dim theCounty As Object = New County
      With theCounty
        If Not IsDBNull(theReader("CountyID")) Then
          .CountyID = theReader("CountyID")
        End If
        If Not IsDBNull(theReader("County")) Then
          .County = theReader("County")
        End If
        If Not IsDBNull(theReader("StateID")) Then
          .StateID = theReader("StateID")
        End If
      End With
      ' An empty result set leaves the collection empty rather than returning Nothing.
      theCounties.add(theCounty)
    End While
    theReader.Close()
    theConnection.Close()
    End Using
    Return theCounties
  End Function

End Class
