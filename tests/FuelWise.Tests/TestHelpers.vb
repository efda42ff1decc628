Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports FuelConnection

<Assembly: SettledMessageLoop>

''' <summary>Steps the tests share: SQL with values as @p0, @p1, ..., signing on, the window messages.</summary>
Friend Module TestHelpers

    ''' <summary>A command on cn with values as @p0, @p1, ...</summary>
    <Extension>
    Function Command(cn As SqlConnection, sql As String, ParamArray values() As Object) As SqlCommand
        Dim cmd As New SqlCommand(sql, cn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function

    ''' <summary>Runs sql on cn with values as @p0, @p1, ...; returns the first value.</summary>
    <Extension>
    Function Scalar(cn As SqlConnection, sql As String, ParamArray values() As Object) As Object
        Using cmd = cn.Command(sql, values)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs sql on the test database with values as @p0, @p1, ...; returns the first value.</summary>
    <Extension>
    Function Scalar(db As SqlServerFixture, sql As String, ParamArray values() As Object) As Object
        Using cn = db.OpenConnection()
            Return cn.Scalar(sql, values)
        End Using
    End Function

    ''' <summary>A ConnectionClass signed on to the test server (as sa unless another user is given).</summary>
    <Extension>
    Function SignOn(db As SqlServerFixture, Optional company As String = "[DEFAULT]", Optional user As String = Nothing,
                    Optional password As String = Nothing) As ConnectionClass
        Dim conn As New ConnectionClass With {.ServerName = db.ServerName, .CompanyName = company,
            .UserName = If(user, db.UserName), .Password = If(password, db.Password), .UseSQLServerSecurity = True}
        Assert.Equal(ConnectionErrors.NoError, conn.OpenSQLConnection())
        Return conn
    End Function

    ''' <summary>Runs steps with the thread's culture set to the named one (e.g. a day-first one), then restores it.</summary>
    Sub InCulture(strCulture As String, steps As Action)
        Dim oldCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(strCulture)
        Try
            steps()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = oldCulture
        End Try
    End Sub

    ''' <summary>Errors raised in window messages: each fails the test (SettledMessageLoop).</summary>
    Friend ReadOnly Errors As New List(Of String)
    Private installed As Boolean

    ''' <summary>
    ''' Handles the window messages still queued, e.g. for forms an earlier test closed. The first
    ''' call makes every error in a window message of the run a failure of the test it arises in:
    ''' the program has no handler of such errors, and on Mono one of them can end it.
    ''' </summary>
    Sub Settle()
        If Not installed Then
            ' The run saves the programs' settings in a folder of its own: each run starts as a new user.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", IO.Path.Combine(IO.Path.GetTempPath(), "fuelwise-settings-" & Guid.NewGuid().ToString("N")))
            ' Mono's file dialog falls back to the desktop folder when the folder it last showed (a
            ' pump test's deleted one) is gone; without that folder its message box interrupts the answer.
            IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
            AddHandler Application.ThreadException, Sub(sender, e) Errors.Add(e.Exception.ToString())
            installed = True
        End If
        For i As Integer = 1 To 5
            Application.DoEvents()
        Next
    End Sub
End Module

''' <summary>
''' Every test starts with the window messages of the tests before it handled (Settle), and fails
''' on an error in a window message.
''' </summary>
<AttributeUsage(AttributeTargets.Assembly)>
Friend Class SettledMessageLoopAttribute
    Inherits Sdk.BeforeAfterTestAttribute

    Public Overrides Sub Before(methodUnderTest As MethodInfo)
        Settle()
        Errors.Clear()
    End Sub

    Public Overrides Sub After(methodUnderTest As MethodInfo)
        Settle()
        Dim text As String = String.Join(vbLf, Errors)
        Errors.Clear()
        If text <> "" Then Throw New InvalidOperationException("Error in a window message: " & text)
    End Sub
End Class

''' <summary>
''' Answers, from a timer on the test thread, the modal windows the code under test opens: a
''' message box gets its first button (OK or Yes; or the button named AnswerText) and its text is
''' kept in Seen; the file dialog gets FileName and its Open or Save button; each other modal
''' dialog is handed once to OnDialog.
''' </summary>
Friend Class ModalAnswerer
    Implements IDisposable
    Friend Shared ReadOnly Open As New List(Of ModalAnswerer)
    Public ReadOnly Seen As New List(Of String)
    Public AnswerText As String
    Public FileName As String
    Public OnDialog As Action(Of Form)
    Private WithEvents answer As New Timer With {.Interval = 50}
    Private ReadOnly dialogs As New HashSet(Of Form)

    Public Sub New()
        Settle()
        Open.Add(Me)
        answer.Start()
    End Sub

    Private Sub Answer_Tick() Handles answer.Tick
        For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
            Seen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            f.Controls.OfType(Of Button).First(Function(b) AnswerText Is Nothing OrElse b.Text = AnswerText).PerformClick()
        Next
        For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso x.GetType().Name <> "MessageBoxForm").ToList()
            If FileName IsNot Nothing AndAlso f.GetType().Name = "DialogForm" Then
                Dim all = f.Controls.Cast(Of Control)()
                all.OfType(Of ComboBox).Last(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                all.OfType(Of Button).First(Function(b) {"Open", "Save"}.Contains(b.Text.Replace("&", ""))).PerformClick()
            ElseIf OnDialog IsNot Nothing AndAlso dialogs.Add(f) Then
                ' Run after this tick, so that message boxes the dialog shows are answered by later ticks.
                f.BeginInvoke(OnDialog, f)
            End If
        Next
    End Sub

    ''' <summary>Also handles the messages still queued for the forms the test closed.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        answer.Stop()
        answer.Dispose()
        Settle()
        Open.Remove(Me)
    End Sub
End Class
