Imports System.Reflection
Imports FuelConnection

''' <summary>
''' A table screen opened the way 050 MainForm.CreateNewForm opens it: an MDI child named by its
''' permission, given the signed-on connection and the tutorial box, then shown. Message boxes are
''' answered with their first button (OK or Yes; or the button named by AnswerText) and their texts
''' kept in Boxes. Find/Click/Search reach the screen's own controls by their designer names.
''' </summary>
Friend Class TableScreen
    Implements IDisposable
    Public ReadOnly Conn As New ConnectionClass
    Public ReadOnly Main As New MainWindow With {.IsMdiContainer = True}
    Public ReadOnly Tutorial As New TextBox
    Public ReadOnly Child As Form
    Public ReadOnly Boxes As New List(Of String)
    Public AnswerText As String = Nothing
    ''' <summary>Called with each other modal dialog the screen opens (e.g. UpdateFuelTank).</summary>
    Public OnDialog As Action(Of Form)
    Private WithEvents answer As New Timer With {.Interval = 50}
    Private ReadOnly dialogs As New HashSet(Of Form)

    Public Sub New(db As SqlServerFixture, child As Form, name As String, Optional company As String = "[DEFAULT]",
                   Optional user As String = Nothing, Optional password As String = Nothing)
        Conn.ServerName = db.ServerName
        Conn.CompanyName = company
        Conn.UserName = If(user, db.UserName)
        Conn.Password = If(password, db.Password)
        Conn.UseSQLServerSecurity = True
        Assert.Equal(ConnectionErrors.NoError, Conn.OpenSQLConnection())
        Settle()
        Me.Child = child
        AddHandler Application.ThreadException, AddressOf Failed
        Main.Show()
        answer.Start()
        child.MdiParent = Main
        child.Name = name
        CallByName(child, "ConnectionClass", CallType.Set, Conn)
        CallByName(child, "TutorialTextBox", CallType.Set, Tutorial)
        child.Show()
        Application.DoEvents()
        If Boxes.Count = 0 Then Return
        Dispose()
        Assert.Equal("", String.Join("|", Boxes))
    End Sub

    Private Sub Answer_Tick() Handles answer.Tick
        For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
            Boxes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            f.Controls.OfType(Of Button).First(Function(b) AnswerText Is Nothing OrElse b.Text = AnswerText).PerformClick()
        Next
        If OnDialog Is Nothing Then Return
        ' Run after this tick, so that message boxes the dialog shows are answered by later ticks.
        For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso x.GetType().Name <> "MessageBoxForm").ToList()
            If dialogs.Add(f) Then f.BeginInvoke(OnDialog, f)
        Next
    End Sub

    ''' <summary>
    ''' An error in a window message: without a handler Mono ends the application, closing the
    ''' screen. Kept with the message box texts, except Mono's own errors for the mouse and cursor
    ''' messages that still reach forms an earlier test closed.
    ''' </summary>
    Private Sub Failed(sender As Object, e As Threading.ThreadExceptionEventArgs)
        If TypeOf e.Exception Is ObjectDisposedException OrElse e.Exception.StackTrace.Contains("XplatUIX11") Then Return
        Boxes.Add("ERROR " & e.Exception.ToString())
    End Sub

    ''' <summary>The control of that name, the visible one first (e.g. on another tab when none is).</summary>
    Public Function Find(Of T As Control)(name As String) As T
        Dim found = Child.Controls.Find(name, True)
        If found.Length = 0 Then Throw New InvalidOperationException(name & " is not on the screen (closed: " & Child.IsDisposed & "); messages: " & String.Join(" | ", Boxes))
        Return CType(If(found.FirstOrDefault(Function(c) c.Visible), found.First()), T)
    End Function

    ''' <summary>Clicks a button of the visible browse (toolBrowse) or edit (toolEdit) toolbar.</summary>
    Public Sub Click(strip As String, button As String)
        Find(Of ToolStrip)(strip).Items(button).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Types the criteria into the browse and presses ENTER; returns the grid's rows.</summary>
    Public Function Search(criteria As String) As DataGridViewRowCollection
        Dim box = CType(Find(Of ToolStrip)("toolBarSearch").Items("txtCriteria"), ToolStripTextBox)
        box.Text = criteria
        GetType(ToolStripTextBox).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Return)})
        Application.DoEvents()
        Return Find(Of DataGridView)("dataView").Rows
    End Function

    ''' <summary>Runs sql on the test database with values as @p0, @p1, ...; returns the first value.</summary>
    Public Shared Function Scalar(db As SqlServerFixture, sql As String, ParamArray values() As Object) As Object
        Using cn = db.OpenConnection(), cmd As New SqlClient.SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The MDI parent; keeps the numbers of the messages its children pass on to it.</summary>
    Friend Class MainWindow
        Inherits Form
        Public ReadOnly Messages As New List(Of Integer)
        Public Overrides Function PreProcessMessage(ByRef msg As Message) As Boolean
            Messages.Add(msg.Msg)
            Return False
        End Function
    End Class

    Public Sub Dispose() Implements IDisposable.Dispose
        Child.Close()
        Main.Close()
        answer.Stop()
        Conn.SQLConnection.Close()
        Settle()
        RemoveHandler Application.ThreadException, AddressOf Failed
    End Sub

    ''' <summary>
    ''' Handles the window messages still queued for closed forms (Mono may report them as errors),
    ''' so that none reaches a form of the next screen.
    ''' </summary>
    Private Shared Sub Settle()
        For i As Integer = 1 To 5
            Try
                Application.DoEvents()
            Catch ex As Exception
            End Try
        Next
    End Sub
End Class
