Imports FuelStandardClass
Imports FuelStandard
Imports System.Windows.Forms
Imports FuelStrings
Imports FuelConnection
Imports System.Data.SqlClient
Imports FuelStdMainBrowse
Imports FuelStdEditCtrl
Imports FuelStdBrowseCtrl
Public Class VendorCodeForm
    'REQUIRED - BASE DATA FORM
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' The base form raises this to get its data class; this screen works on VendorCodeTable rows.
    ''' </summary>
    Private Sub VendorCodeForm_CreateDataClass() Handles Me.CreateDataClass
        DataClass = New VendorCodeTable
    End Sub
    ''' <summary>
    ''' Sets the browse and edit controls the base form shows first, plus the title and tutorial
    ''' text.
    ''' </summary>
    Private Sub VendorCodeForm_GetInitialSettings() Handles Me.GetInitialSettings
        SetLevelOneBrowse = New VendorCodeBrowse
        SetLevelOneEdit = New VendorCodeEdit
        MinimumHeight = 480
        MinimumWidth = 760
        Me.Text = clsFormNames.VendorTable
        TutorialText = My.Resources.Tutorial_VendorCode
    End Sub

End Class
