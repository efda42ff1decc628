Imports FuelConnection
Imports FuelStandardClass
Imports FuelStdEditCtrl
Imports FuelStdMainBrowse

''' <summary>
''' Base window of the table screens. A derived form answers GetInitialSettings (its browse and edit
''' controls, title and tutorial) and CreateDataClass (its table class); this form adds both
''' controls, joins them to the data class and switches between them. The caller sets Name,
''' ConnectionClass and TutorialTextBox before Show.
''' </summary>
Public Class StandardForm
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    Protected clsData As StandardClass
    Protected WithEvents levelOne_Browse As MainBrowseControl
    Private WithEvents levelOne_Edit As EditControl

    Protected clsFormNames As New FuelStrings.FormNames
    Protected clsFormLabels As New FuelStrings.FormLabels
    Protected clsButtonLabels As New FuelStrings.ButtonLabels
    Private clsMessageText As New FuelStrings.MessageText

    Private clsConn As ConnectionClass
    Private txtTutorial As TextBox
    Private strTutorialText As String = Space(0)
    Private bIsReadOnly As Boolean = False
    Private szEdit As Size
#End Region

#Region "Events"
    Public Event GetInitialSettings()
    Public Event CreateDataClass()
    Public Event LoadFormSettings()
    Public Event SaveFormSettings()
#End Region

#Region "Properties"
    Public Property ConnectionClass() As ConnectionClass
        Get
            Return clsConn
        End Get
        Set(ByVal value As ConnectionClass)
            clsConn = value
        End Set
    End Property

    Public WriteOnly Property DataClass() As StandardClass
        Set(ByVal value As StandardClass)
            clsData = value
        End Set
    End Property

    Public WriteOnly Property SetLevelOneBrowse() As MainBrowseControl
        Set(ByVal value As MainBrowseControl)
            levelOne_Browse = value
        End Set
    End Property

    Public WriteOnly Property SetLevelOneEdit() As EditControl
        Set(ByVal value As EditControl)
            levelOne_Edit = value
        End Set
    End Property

    Public Property TutorialText() As String
        Get
            Return strTutorialText
        End Get
        Set(ByVal value As String)
            strTutorialText = value
        End Set
    End Property

    ''' <summary>
    ''' The main window's tutorial box, shared by every child window.
    ''' </summary>
    Public Property TutorialTextBox() As TextBox
        Get
            Return txtTutorial
        End Get
        Set(ByVal value As TextBox)
            txtTutorial = value
        End Set
    End Property

    Public Property MinimumWidth() As Integer
        Get
            Return MinimumSize.Width
        End Get
        Set(ByVal value As Integer)
            MinimumSize = New Size(value, MinimumSize.Height)
        End Set
    End Property

    Public Property MinimumHeight() As Integer
        Get
            Return MinimumSize.Height
        End Get
        Set(ByVal value As Integer)
            MinimumSize = New Size(MinimumSize.Width, value)
        End Set
    End Property

    ''' <summary>
    ''' Set by a derived form in GetInitialSettings, or by the user's read-only permission.
    ''' </summary>
    Public Property IsReadOnly() As Boolean
        Get
            Return bIsReadOnly
        End Get
        Set(ByVal value As Boolean)
            bIsReadOnly = value
        End Set
    End Property
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Name is set by the caller after construction, so everything runs here: the derived form's
    ''' settings, the permission under the form's name, the data class and its SQL, the browse
    ''' control (with the data class's sort orders, filters and type searches), the edit control,
    ''' then the saved settings.
    ''' </summary>
    Private Sub StandardForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            RaiseEvent GetInitialSettings()

            clsConn.CheckPermisionSecurity(Me.Name)
            bIsReadOnly = bIsReadOnly Or clsConn.IsReadOnly

            RaiseEvent CreateDataClass()
            clsData.ConnectionClass = clsConn
            clsData.CreateSQL()

            ' The edit panel comes scaled to the font here; the window is kept big enough to hold it
            ' (SizeFromClientSize, as a window still collapsed here has a clipped client area).
            szEdit = levelOne_Edit.Size
            MinimumSize = New Size(Math.Max(MinimumSize.Width, SizeFromClientSize(szEdit).Width), _
                                   Math.Max(MinimumSize.Height, SizeFromClientSize(szEdit).Height))
            ' Mono scales an edit panel's fields after its own size handlers (007, 037) have fitted them
            ' to the scaled panel; a change of size when docked fits them again.
            levelOne_Edit.Width -= 1
            levelOne_Edit.Dock = DockStyle.Fill
            Me.Controls.Add(levelOne_Edit)
            levelOne_Browse.Dock = DockStyle.Fill
            Me.Controls.Add(levelOne_Browse)

            levelOne_Browse.DataClass = clsData
            levelOne_Browse.AddSortOrders(clsData.SortOrdersArray)
            levelOne_Browse.AddFilters(clsData.FiltersArray)
            levelOne_Browse.AddTypeSearches(clsData.TypeSearchesArray)
            levelOne_Browse.InitializeBrowseControl(clsConn, bIsReadOnly)
            levelOne_Browse.CurrentSortOrder = clsData.SortOrder
            levelOne_Browse.CurrentFilter = clsData.Filter
            levelOne_Browse.CurrentTypeSearch = clsData.TypeSearch
            levelOne_Browse.CurrentMaxRecords = clsData.MaxRecords

            levelOne_Edit.DataClass = clsData
            levelOne_Edit.InitializeEditControl(clsConn, bIsReadOnly)

            RaiseEvent LoadFormSettings()
            ' The saved size may be smaller than the minimum, which Mono does not enforce by itself.
            Size = New Size(Math.Max(Width, MinimumSize.Width), Math.Max(Height, MinimumSize.Height))

            levelOne_Browse.MakeActiveControl(True)
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub StandardForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        UpdateTutorial()
    End Sub

    Private Sub StandardForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RaiseEvent SaveFormSettings()
        ' An empty box makes the main window show its own instructions again.
        If Not IsNothing(txtTutorial) Then txtTutorial.Text = Nothing
    End Sub

    ''' <summary>
    ''' Messages sent to this form go on to the main window, as in the other child forms; among them
    ''' the pick lists' (FuelListBox) show-table numbers.
    ''' </summary>
    Public Overrides Function PreProcessMessage(ByRef msg As System.Windows.Forms.Message) As Boolean
        If IsNothing(Me.ParentForm) Then Return MyBase.PreProcessMessage(msg)
        Return Me.ParentForm.PreProcessMessage(msg)
    End Function
#End Region

#Region "Browse and Edit Controls"
    Private Sub levelOne_Browse_ShowEditControl() Handles levelOne_Browse.ShowEditControl
        levelOne_Browse.MakeActiveControl(False)
        ' A window smaller than the edit panel (maximized beside the instructions) scrolls to its fields.
        AutoScrollMinSize = szEdit
        levelOne_Edit.MakeActiveControl(True)
    End Sub

    Private Sub levelOne_Edit_ShowBrowseControl() Handles levelOne_Edit.ShowBrowseControl
        levelOne_Edit.MakeActiveControl(False)
        AutoScrollMinSize = Size.Empty
        levelOne_Browse.MakeActiveControl(True)
    End Sub

    Private Sub UpdateTutorial() Handles levelOne_Browse.UpdateTutorial, levelOne_Edit.UpdateTutorial
        If Not IsNothing(txtTutorial) Then txtTutorial.Text = strTutorialText
    End Sub
#End Region

End Class
