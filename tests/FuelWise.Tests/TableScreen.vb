Imports System.Reflection
Imports FuelConnection

''' <summary>
''' A table screen opened the way 050 MainForm.CreateNewForm opens it: an MDI child named by its
''' permission, given the signed-on connection and the tutorial box, then shown. Its ModalAnswerer
''' (Answers) answers message boxes with their first button (OK or Yes; or the button named by
''' AnswerText) and keeps their texts in Boxes. Find/Click/Search reach the screen's own controls by
''' their designer names.
''' </summary>
Friend Class TableScreen
    Implements IDisposable
    Public ReadOnly Conn As ConnectionClass
    Public ReadOnly Main As New MainWindow With {.IsMdiContainer = True}
    Public ReadOnly Tutorial As New TextBox
    Public ReadOnly Child As Form
    Public ReadOnly Answers As ModalAnswerer

    Public Sub New(db As SqlServerFixture, child As Form, name As String, Optional company As String = "[DEFAULT]",
                   Optional user As String = Nothing, Optional password As String = Nothing)
        Conn = db.SignOn(company, user, password)
        Answers = New ModalAnswerer
        Me.Child = child
        Main.Show()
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

    ''' <summary>The texts of the message boxes answered, and the errors in window messages.</summary>
    Public ReadOnly Property Boxes As List(Of String)
        Get
            Return Answers.Seen
        End Get
    End Property

    ''' <summary>The button that answers message boxes; Nothing for the first.</summary>
    Public Property AnswerText As String
        Get
            Return Answers.AnswerText
        End Get
        Set(value As String)
            Answers.AnswerText = value
        End Set
    End Property

    ''' <summary>Called with each other modal dialog the screen opens (e.g. UpdateFuelTank).</summary>
    Public Property OnDialog As Action(Of Form)
        Get
            Return Answers.OnDialog
        End Get
        Set(value As Action(Of Form))
            Answers.OnDialog = value
        End Set
    End Property

    ''' <summary>The control of that name, the visible one first (e.g. on another tab when none is).</summary>
    Public Function Find(Of T As Control)(name As String) As T
        Dim found = Child.Controls.Find(name, True)
        If found.Length = 0 Then Throw New InvalidOperationException(name & " is not on the screen (closed: " & Child.IsDisposed & "); messages: " & String.Join(" | ", Boxes))
        Return CType(If(found.FirstOrDefault(Function(c) c.Visible), found.First()), T)
    End Function

    ''' <summary>
    ''' Clicks a button of the visible browse (toolBrowse) or edit (toolEdit) toolbar; a disabled
    ''' one does nothing, as for a user (Mono's PerformClick does not check).
    ''' </summary>
    Public Sub Click(strip As String, button As String)
        Dim item = Find(Of ToolStrip)(strip).Items(button)
        If item.Enabled Then item.PerformClick()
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

    ''' <summary>The MDI parent; keeps the numbers of the messages its children pass on to it.</summary>
    Friend Class MainWindow
        Inherits Form
        Public ReadOnly Messages As New List(Of Integer)
        Public Overrides Function PreProcessMessage(ByRef msg As Message) As Boolean
            Messages.Add(msg.Msg)
            Return False
        End Function
    End Class

    ''' <summary>The item of that name in the main window's menus.</summary>
    Public Shared Function MenuItem(main As Form, name As String) As ToolStripItem
        Dim items As New List(Of ToolStripItem)(main.MainMenuStrip.Items.Cast(Of ToolStripItem)())
        Dim i As Integer = 0
        While i < items.Count
            If items(i).Name = name Then Return items(i)
            If TypeOf items(i) Is ToolStripMenuItem Then items.AddRange(CType(items(i), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)())
            i += 1
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs steps with My.Settings (the user settings file) of the part that holds type t, then
    ''' puts the setting of that name back as it was.
    ''' </summary>
    Public Shared Sub KeepSetting(t As Type, name As String, steps As Action(Of Configuration.ApplicationSettingsBase))
        Dim settings = CType(t.Assembly.GetType(t.Namespace & ".My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        Dim saved = settings(name)
        Try
            steps(settings)
        Finally
            settings(name) = saved
            settings.Save()
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Child.Close()
        Main.Close()
        Conn.SQLConnection.Close()
        Answers.Dispose()
    End Sub
End Class
