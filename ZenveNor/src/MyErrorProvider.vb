''' <summary>
''' An ErrorProvider that remembers which controls carry an error, so the save checks can ask
''' HasErrors and the error dialogs can list _errorList.
''' </summary>
Public Class MyErrorProvider
    Inherits ErrorProvider

    ''' <summary>
    ''' The controls whose error text is not empty, in the order their errors were set.
    ''' </summary>
    Public _errorList As New List(Of Control)

    ''' <summary>
    ''' Sets the error as ErrorProvider does; an empty text takes the control off the list.
    ''' </summary>
    Public Shadows Sub SetError(ByVal control As Control, ByVal value As String)
        MyBase.SetError(control, value)
        _errorList.Remove(control)
        If Not String.IsNullOrEmpty(value) Then _errorList.Add(control)
    End Sub

    Public ReadOnly Property HasErrors() As Boolean
        Get
            Return _errorList.Count > 0
        End Get
    End Property

    ''' <summary>
    ''' Clears every error and the list before a fresh validation.
    ''' </summary>
    Public Sub ClearAll()
        MyBase.Clear()
        _errorList.Clear()
    End Sub

End Class
