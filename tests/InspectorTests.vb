Imports System.IO
Imports System.Reflection
Imports BELMETEC.CALMEVIO.BELMETEC
Imports Xunit

''' <summary>Driving the program's forms: its main window, controls by name, and the dialogs they show.</summary>
Friend Module Ui
    ''' <summary>The main window instance the forms reach through My.Forms.</summary>
    Function Mdi() As frmMDIParent
        ' Reaches the non-public My.Forms collection by reflection, so tests get the same default
        ' window instance that the forms themselves use, not a new one.
        Dim forms = GetType(frmMDIParent).Assembly.GetType("ZenveNor.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        ' Reading the frmMDIParent property of that collection returns its default instance, which
        ' later calls reuse.
        Return CType(forms.GetType().GetProperty("frmMDIParent").GetValue(forms), frmMDIParent)
    End Function

    ''' <summary>
    ''' Searches nested containers too; indexing the first match throws when no control has that
    ''' name, so a misspelt name fails the test at once.
    ''' </summary>
    Function Ctl(Of T As Control)(ByVal f As Control, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Runs act and answers each modal dialog it opens with reply (a button's name or text to press,
    ''' Nothing to close it), until a dialog named last was seen; returns the dialogs' names.</summary>
    Function Dialogs(ByVal act As Action, ByVal reply As Func(Of Form, String), Optional ByVal last As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' The Tick handler runs on the UI thread, so it keeps firing while a modal dialog opened
        ' inside act runs its own message loop.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' The open forms are copied into a list first, because closing a
                               ' dialog changes Application.OpenForms while it is being walked;
                               ' only visible modal forms are answered.
                               For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                   seen.Add(d.GetType().Name)
                                   Dim b = reply(d)
                                   ' reply's text is tried first as a control name anywhere in the
                                   ' dialog, then as the caption of a button directly on it;
                                   ' Nothing leaves c empty so the dialog is closed.
                                   Dim c = If(b Is Nothing, Nothing, CType(If(d.Controls.Find(b, True).FirstOrDefault(), d.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text = b)), Button))
                                   ' a button the dialog hides (Save with errors listed) closes it instead of waiting forever
                                   If c Is Nothing OrElse Not c.Visible Then d.Close() Else c.PerformClick()
                               Next
                           End Sub
        t.Start()
        Try
            act()
            Dim wait = Now.AddSeconds(30)
            ' Waiting happens only when last is given; it stops once a dialog of that type name
            ' was seen, or after 30 seconds without failing.
            Do While last IsNot Nothing AndAlso Not seen.Contains(last) AndAlso Now < wait
                Application.DoEvents()
            Loop
        Finally
            ' Disposing stops the timer, so dialogs shown after this call are no longer answered.
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Runs act, closing every frmMessage shown and returning its text, while answer handles the
    ''' other open forms; then waits for at least wait messages (jobs that finish on a worker).</summary>
    Function Messages(ByVal act As Action, Optional ByVal answer As Action(Of Form) = Nothing, Optional ByVal wait As Integer = 0) As List(Of String)
        ' busy keeps answer from being called again if it opens a modal form whose loop fires
        ' Tick; frmMessage boxes are still closed during that time.
        Dim seen As New List(Of String), busy As Boolean
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.OfType(Of Form)().Where(Function(x) x.Visible).ToList()
                                   If TypeOf m Is frmMessage Then
                                       ' The text is read before Close so it is kept even though
                                       ' the form goes away.
                                       seen.Add(CType(m, frmMessage).theMessage)
                                       m.Close()
                                   ElseIf answer IsNot Nothing AndAlso Not busy Then
                                       busy = True
                                       answer(m)
                                       busy = False
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
            ' With the default wait of 0 the condition already holds and Pump returns at once;
            ' with 1 it pumps until one message arrives, e.g. from a job on a worker.
            Pump(Function() seen.Count >= wait)
        Finally
            t.Dispose()
        End Try
        Return seen
    End Function

    Sub Pump(ByVal done As Func(Of Boolean))
        Dim t0 = Now
        ' Gives up after 30 seconds without raising, so a missing message shows up as a failed
        ' assertion on the returned list.
        While Not done() AndAlso (Now - t0).TotalSeconds < 30
            Application.DoEvents()
            ' The short sleep keeps the loop from spinning while a worker finishes.
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Function Click(ByVal f As Control, ByVal button As String, Optional ByVal wait As Integer = 0) As List(Of String)
        ' Presses the named button and returns the frmMessage texts shown, e.g. Click(f,
        ' "Button1", 1) waits for one message.
        Return Messages(Sub() Ctl(Of Button)(f, button).PerformClick(), Nothing, wait)
    End Function

    ''' <summary>Makes the test database a "Server" (one file) or a "Client" whose server is server.mdb beside it.</summary>
    Function Become(ByVal db As TestDatabase, ByVal type As String) As String
        Dim server = Path.Combine(db.Folder, "server.mdb")
        ' server.mdb is made only once per folder, from the database shipped beside the tests,
        ' with a 'srv' Server row; later calls reuse it and its inspectors.
        If Not File.Exists(server) Then
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, TestDatabase.DbName), server)
            TestDatabase.Run(server, "INSERT INTO tblDatabaseInfo VALUES ('srv', 'Server', 'Srv', ?)", server)
        End If
        ' The test file's info row is replaced: as Server it gets ID srv and points at itself, as
        ' Client it gets ID cli and points at server.mdb.
        TestDatabase.Run(db.DataFile, "DELETE FROM tblDatabaseInfo; INSERT INTO tblDatabaseInfo VALUES (?, ?, 'Test', ?)", If(type = "Server", "srv", "cli"), type, If(type = "Server", db.DataFile, server))
        ' The window's database type is reread from the rewritten row, and a fresh FieldInspector
        ' replaces any inspector set by an earlier test.
        Mdi().theDataBase = DataBaseInfo.getDataBaseType()
        Mdi().theFieldInspector = New FieldInspector
        Return server
    End Function
End Module

''' <summary>Inspector jobs on a Client database whose server is another file.</summary>
<Collection("Database")>
Public Class InspectorTests
    Implements IClassFixture(Of TestDatabase), IDisposable

    Private ReadOnly db As TestDatabase
    ''' <summary>
    ''' Kept so Dispose can restore the thread's synchronization context, which creating forms can
    ''' replace.
    ''' </summary>
    Private ReadOnly context As Threading.SynchronizationContext = Threading.SynchronizationContext.Current

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.SynchronizationContext.SetSynchronizationContext(context)
    End Sub
    Private ReadOnly server As String

    Public Sub New(ByVal db As TestDatabase)
        Me.db = db
        ' xUnit builds a new instance per test, so each test starts as a Client with the returned
        ' server path.
        server = Become(db, "Client")
    End Sub

    Private Function Phone(ByVal file As String, ByVal id As String) As Object
        Dim t = TestDatabase.Run(file, "SELECT PhoneNumber FROM tblFieldInspector WHERE FieldInspectorID = ?", id)
        ' Nothing when no row matches (or several do), which the tests check with Assert.Null.
        Return If(t.Rows.Count = 1, t.Rows(0)(0), Nothing)
    End Function

    <Fact>
    Public Sub Login_RefusesAWrongPassword()
        FieldInspector.addInspectorLocal("ann", "Ann", True, "1", "srv", "secret")
        Using f As New frmLogin
            f.Show()
            Ctl(Of ComboBox)(f, "cbInspectors").SelectedValue = "ann"
            ' Differs from the stored password only in case, and the test expects it refused.
            Ctl(Of TextBox)(f, "tbPassword").Text = "Secret"
            Assert.Equal({"The password you have entered is incorrect."}, Click(f, "btLogin"))
            ' A refused login leaves no inspector set on the main window.
            Assert.Null(Mdi().theFieldInspector.FieldInspectorID)
            Ctl(Of TextBox)(f, "tbPassword").Text = "secret"
            Assert.Equal({"You have logged in."}, Click(f, "btLogin"))
        End Using
        Assert.Equal("ann", Mdi().theFieldInspector.FieldInspectorID)
    End Sub

    <Fact>
    Public Sub AddInspector_NeedsAPasswordAndWritesTheServer()
        Using f As New frmAddInspector
            f.Show()
            Ctl(Of TextBox)(f, "tbInspectorName").Text = "Bea"
            Ctl(Of TextBox)(f, "tbPhoneNumber").Text = "555-1"
            ' The first save has no password and must be refused before anything is written.
            Assert.Equal({"Please enter all required fields."}, Click(f, "btSave"))
            Ctl(Of TextBox)(f, "tbPassword").Text = "pw"
            Assert.Equal({"The inspector was saved."}, Click(f, "btSave"))
        End Using
        Dim t = TestDatabase.Run(server, "SELECT FieldInspectorID, DataBaseID FROM tblFieldInspector WHERE FieldInspectorName = 'Bea'")
        ' The new row sits on the server tagged with the client's ID cli, and no copy is kept in
        ' the local file.
        Assert.Equal("cli", t.Rows(0)("DataBaseID"))
        Assert.Equal("555-1", Phone(server, t.Rows(0)(0)))
        Assert.Null(Phone(db.DataFile, t.Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub UpdateInspector_SavesOnTheServerAndHere()
        FieldInspector.addInspector("cy", "Cy", True, "555-0", "srv", "pw")
        ' The inspector exists in both files, so the update can reach both.
        FieldInspector.addInspectorLocal("cy", "Cy", True, "555-0", "srv", "pw")
        ' The update form edits the inspector set here on the main window.
        Mdi().theFieldInspector = FieldInspector.getFieldInspector("cy")
        Using f As New frmUpdateInspector
            f.Show()
            Ctl(Of TextBox)(f, "tbPhoneNumber").Text = "555-9"
            Assert.Equal({"Your information was saved."}, Click(f, "btSave"))
        End Using
        Assert.Equal("555-9", Phone(server, "cy"))
        Assert.Equal("555-9", Phone(db.DataFile, "cy"))
        Assert.Equal("Cy", FieldInspector.getFieldInspector("cy").FieldInspectorName)
    End Sub

    <Fact>
    Public Sub UpdateInspector_OnAServerNeedsAnInspectorPicked()
        ' On a Server no inspector is preset, so saving with none picked must be refused.
        Become(db, "Server")
        Using f As New frmUpdateInspector
            f.Show()
            Assert.Equal({"Please select an inspector."}, Click(f, "btSave"))
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizeInspectors_AddsAndUpdatesFromTheServer()
        FieldInspector.addInspector("di", "Di", True, "2", "srv", "pw")
        FieldInspector.addInspector("ed", "Ed", True, "3", "srv", "pw")
        ' di exists only on the server and ed has an old local phone; sync must add di and update
        ' ed.
        FieldInspector.addInspectorLocal("ed", "Ed", True, "old", "srv", "pw")
        Using f As New frmSynInspectors
            f.Show()
            ' The job finishes on a worker, so one message is awaited; the form then closes
            ' itself.
            Assert.Equal({"Synchronization Complete"}, Click(f, "Button1", 1))
            Assert.True(f.IsDisposed)
        End Using
        Assert.Equal("2", Phone(db.DataFile, "di"))
        Assert.Equal("3", Phone(db.DataFile, "ed"))
        ' The Unassigned row must survive the sync exactly once.
        Assert.Equal(1, TestDatabase.Run(db.DataFile, "SELECT * FROM tblFieldInspector WHERE FieldInspectorName = 'Unassigned'").Rows.Count)
    End Sub

    <Fact>
    Public Sub InitialSynchronization_CopiesTheServerInspectors()
        ' Only the Unassigned row stays locally, so the copy starts from an empty inspector list.
        TestDatabase.Run(db.DataFile, "DELETE FROM tblFieldInspector WHERE FieldInspectorID <> 'Unassigned'")
        FieldInspector.addInspector("fay", "Fay", True, "4", "srv", "pw")
        Using f As New frmInitialSyn
            f.Show()
            Assert.Equal({"Synchronization Successful."}, Click(f, "btSynchronization"))
        End Using
        Assert.Equal("4", Phone(db.DataFile, "fay"))
    End Sub
End Class
