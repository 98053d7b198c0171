Imports BELMETEC.CALMEVIO.BELMETEC

Public Class frmUserToDefineState
    ''' <summary>
    ''' The states from State.getStates are bound to ddState, showing each state's name and using
    ''' its StateID as the value.
    ''' </summary>
    Private Sub userDefinedState_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Table As StateCollection = New StateCollection
        Table = State.getStates

        With ddState
            .DataSource = Table
            .DisplayMember = "State"
            .ValueMember = "StateID"
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The chosen StateID is handed back to the import form through
        ' frmEnterpriseImport.userStateID.
        frmEnterpriseImport.userStateID = CInt(ddState.SelectedValue)
        Me.Close()
    End Sub

    Private Sub userDefinedState_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The value is written again on closing, so userStateID is set even if the form is closed
        ' without the button. CInt turns a missing selection into 0.
        frmEnterpriseImport.userStateID = CInt(ddState.SelectedValue)
    End Sub
    Public Sub ddState_MouseWheel( _
        ByVal sender As Object, ByVal m As MouseEventArgs) _
        Handles ddState.MouseWheel
        ' Marking the wheel event handled keeps scrolling from changing the chosen state.
        OnMouseWheel(m)
        Dim me_ As HandledMouseEventArgs = CType(m, HandledMouseEventArgs)
        me_.Handled = True
    End Sub
End Class
