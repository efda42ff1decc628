' Wires the fluid-type table into the shared standard form. On CreateDataClass it supplies the
' table object. On GetInitialSettings it registers the browse and edit panels, sets the window
' title and loads the tutorial text.
Imports FuelStandard.StandardForm
Imports FuelStandardClass.StandardClass
Imports FuelStdMainBrowse.MainBrowseControl
Imports FuelStdEditCtrl.EditControl

Partial Public Class TypeFluidCodeForm

#Region " Contructors and Destructors "

    Public Sub New()

        'This call is for the windows form designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub TypeFluidCodeForm_CreateDataClass() Handles Me.CreateDataClass
        DataClass = New TypeFluidCodeTable()
    End Sub


    Private Sub TypeFluidCodeForm_GetInitialSettings() Handles Me.GetInitialSettings
        SetLevelOneBrowse = New TypeFluidCodeBrowse()
        SetLevelOneEdit = New TypeFluidCodeEdit()

        Me.Text = clsFormNames.TypeFluidTable
        Me.TutorialText = My.Resources.Tutorial_TypeFluidCode
    End Sub

#End Region
End Class
