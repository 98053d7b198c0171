' Creates or renames the database record that frmMDIParent.theDataBase holds, choosing the path by
' Mode. In "New" mode doSave builds a record with a fresh GUID as its ID. In any other mode
' doUpdate renames the existing record and keeps its ID and type. The didSave and doExit flags let
' FormClosing keep a "New" dialog open until a save succeeds or Exit is clicked. Failures are
' published through ErrorWriter and leave the form open.
Imports BELMETEC.CALMEVIO

Public Class frmSetDataBase
    Public Mode As String
    Dim didSave As Boolean = False
    Dim doExit As Boolean = False

    Private Sub frmSetDataBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBox2.ReadOnly = True

        ' Update mode fills in the current name, locks the type and hides Exit, so only a save or
        ' the window's own close button ends it.
        If Mode = "Update" Then
            Me.ddDataBaseType.SelectedIndex = -1
            Me.btExit.Enabled = False
            Me.tbName.Text = frmMDIParent.theDataBase.DataBaseName
            Me.ddDataBaseType.SelectedText = frmMDIParent.theDataBase.DataBaseType
            Me.ddDataBaseType.Enabled = False
            TextBox2.Text = "Use this function to change the name of the SDE database."
            Me.TextBox2.Height = 75
            Me.TextBox2.Location = New System.Drawing.Point(12, 40)
            Me.btExit.Visible = False
        Else
            'Normal loading
            ddDataBaseType.SelectedIndex = 0
        End If

    End Sub


    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        If Mode = "New" Then
            If doSave() Then
                Me.Close()
            End If
        Else
            Me.doUpdate()
            If didSave Then
                Me.Close()
            End If
        End If
    End Sub

    Private Function doSave() As Boolean
        'Simple return value to indicate save was successful.
        doSave = False
        ' With index 0 or -1 the function returns False without any error, and the dialog stays
        ' open.
        If ddDataBaseType.SelectedIndex > 0 Then
            Try

                Dim ID As Guid = Guid.NewGuid

                ' Generate a new data base...
                frmMDIParent.theDataBase = BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.SetDataBaseInfo(ID.ToString, _
                                                              ddDataBaseType.Text, _
                                                              tbName.Text.Trim)
                ' didSave tells FormClosing to allow the close that btSave_Click then requests.
                doSave = True
                didSave = True
            Catch ex As Exception
                Dim theErrors As New Collections.Specialized.NameValueCollection
                theErrors.Add("Form Name", Me.Name)
                theErrors.Add("Date / Time", CStr(Now))
                theErrors.Add("Stack Trace", ex.StackTrace)
                theErrors.Add("The Source", ex.Source)
                ErrorWriter.Publish(ex, theErrors)
            End Try
        End If
    End Function

    Private Sub doUpdate()
        ' Reset first, so a failed update leaves didSave False and btSave_Click keeps the form
        ' open.
        didSave = False
        Try
            BELMETEC.CALMEVIO.BELMETEC.DataBaseInfo.updateDataBaseInfo(frmMDIParent.theDataBase.DataBaseID, _
                                                        frmMDIParent.theDataBase.DataBaseType, _
                                                        tbName.Text.Trim)
            ' The in-memory name changes only after the stored record has been updated without an
            ' exception.
            frmMDIParent.theDataBase.DataBaseName = tbName.Text.Trim
            didSave = True
        Catch ex As Exception
            Dim theErrors As New Collections.Specialized.NameValueCollection
            theErrors.Add("Form Name", Me.Name)
            theErrors.Add("Date / Time", CStr(Now))
            theErrors.Add("Stack Trace", ex.StackTrace)
            theErrors.Add("The Source", ex.Source)
            ErrorWriter.Publish(ex, theErrors)
        End Try
    End Sub

    Private Sub frmSetDataBase_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled only in "New" mode, and only while neither a save nor Exit has
        ' happened.
        If Mode = "New" And Not didSave And Not doExit Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        ' Set before Close so that FormClosing lets this close through.
        Me.doExit = True
        ' The main window closes itself when this dialog leaves it without a database.
        Me.Close()
    End Sub

    Public Sub ddDataBaseType_MouseWheel(ByVal sender As Object, ByVal m As System.Windows.Forms.MouseEventArgs) Handles ddDataBaseType.MouseWheel
        MyBase.OnMouseWheel(m)
        ' Marking the wheel event handled keeps scrolling from changing the selected type; the
        ' cast throws if the arguments are not HandledMouseEventArgs.
        Dim e As HandledMouseEventArgs = CType(m, HandledMouseEventArgs)
        e.Handled = True
    End Sub

End Class
