Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewMeterForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewMeterForm))
        Me.listUnitID = New FuelListBox.FuelListBox
        Me.cmbMeterType = New FuelControls.FuelComboBox
        Me.dDateChanged = New FuelControls.FuelDate
        Me.numNewMeter = New FuelControls.FuelNumber
        Me.txtNotes = New FuelControls.FuelTextBox
        Me.lblSelectUnit = New System.Windows.Forms.Label
        Me.lblMeterType = New System.Windows.Forms.Label
        Me.lblDateChanged = New System.Windows.Forms.Label
        Me.lblNewMeter = New System.Windows.Forms.Label
        Me.lblNotes = New System.Windows.Forms.Label
        Me.lblInstructionsTitle = New System.Windows.Forms.Label
        Me.lblDetailedInstructions = New System.Windows.Forms.Label
        Me.btnCreateNewMeter = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblOldMeter = New System.Windows.Forms.Label
        Me.numOldMeter = New FuelControls.FuelNumber
        Me.SuspendLayout()
        '
        'listUnitID
        '
        Me.listUnitID.BackColor = System.Drawing.Color.LightSalmon
        Me.listUnitID.DepartmentID = CType(0, Short)
        resources.ApplyResources(Me.listUnitID, "listUnitID")
        Me.listUnitID.LocationID = CType(0, Short)
        Me.listUnitID.Name = "listUnitID"
        Me.listUnitID.PrimaryKey = 0
        Me.listUnitID.ShowShortCut = True
        Me.listUnitID.ValidText = "UNKNOWN"
        '
        'cmbMeterType
        '
        Me.cmbMeterType.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMeterType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMeterType.FormattingEnabled = True
        resources.ApplyResources(Me.cmbMeterType, "cmbMeterType")
        Me.cmbMeterType.Name = "cmbMeterType"
        Me.cmbMeterType.ValidText = ""
        '
        'dDateChanged
        '
        resources.ApplyResources(Me.dDateChanged, "dDateChanged")
        Me.dDateChanged.Name = "dDateChanged"
        '
        'numNewMeter
        '
        Me.numNewMeter.DecimalPlaces = 0
        resources.ApplyResources(Me.numNewMeter, "numNewMeter")
        Me.numNewMeter.Name = "numNewMeter"
        Me.numNewMeter.TypeNumber = 0
        '
        'txtNotes
        '
        Me.txtNotes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.txtNotes, "txtNotes")
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ValidText = ""
        '
        'lblSelectUnit
        '
        resources.ApplyResources(Me.lblSelectUnit, "lblSelectUnit")
        Me.lblSelectUnit.Name = "lblSelectUnit"
        '
        'lblMeterType
        '
        resources.ApplyResources(Me.lblMeterType, "lblMeterType")
        Me.lblMeterType.Name = "lblMeterType"
        '
        'lblDateChanged
        '
        resources.ApplyResources(Me.lblDateChanged, "lblDateChanged")
        Me.lblDateChanged.Name = "lblDateChanged"
        '
        'lblNewMeter
        '
        resources.ApplyResources(Me.lblNewMeter, "lblNewMeter")
        Me.lblNewMeter.Name = "lblNewMeter"
        '
        'lblNotes
        '
        resources.ApplyResources(Me.lblNotes, "lblNotes")
        Me.lblNotes.Name = "lblNotes"
        '
        'lblInstructionsTitle
        '
        resources.ApplyResources(Me.lblInstructionsTitle, "lblInstructionsTitle")
        Me.lblInstructionsTitle.Name = "lblInstructionsTitle"
        '
        'lblDetailedInstructions
        '
        resources.ApplyResources(Me.lblDetailedInstructions, "lblDetailedInstructions")
        Me.lblDetailedInstructions.Name = "lblDetailedInstructions"
        '
        'btnCreateNewMeter
        '
        resources.ApplyResources(Me.btnCreateNewMeter, "btnCreateNewMeter")
        Me.btnCreateNewMeter.Name = "btnCreateNewMeter"
        Me.btnCreateNewMeter.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblOldMeter
        '
        resources.ApplyResources(Me.lblOldMeter, "lblOldMeter")
        Me.lblOldMeter.Name = "lblOldMeter"
        '
        'numOldMeter
        '
        Me.numOldMeter.DecimalPlaces = 0
        resources.ApplyResources(Me.numOldMeter, "numOldMeter")
        Me.numOldMeter.Name = "numOldMeter"
        Me.numOldMeter.TypeNumber = 0
        '
        'NewMeterForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSalmon
        Me.Controls.Add(Me.lblOldMeter)
        Me.Controls.Add(Me.numOldMeter)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnCreateNewMeter)
        Me.Controls.Add(Me.lblInstructionsTitle)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.lblNewMeter)
        Me.Controls.Add(Me.lblDateChanged)
        Me.Controls.Add(Me.lblMeterType)
        Me.Controls.Add(Me.lblSelectUnit)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.numNewMeter)
        Me.Controls.Add(Me.dDateChanged)
        Me.Controls.Add(Me.cmbMeterType)
        Me.Controls.Add(Me.listUnitID)
        Me.Controls.Add(Me.lblDetailedInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewMeterForm"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listUnitID As FuelListBox.FuelListBox
    Friend WithEvents cmbMeterType As FuelControls.FuelComboBox
    Friend WithEvents dDateChanged As FuelControls.FuelDate
    Friend WithEvents numNewMeter As FuelControls.FuelNumber
    Friend WithEvents txtNotes As FuelControls.FuelTextBox
    Friend WithEvents lblSelectUnit As System.Windows.Forms.Label
    Friend WithEvents lblMeterType As System.Windows.Forms.Label
    Friend WithEvents lblDateChanged As System.Windows.Forms.Label
    Friend WithEvents lblNewMeter As System.Windows.Forms.Label
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents lblInstructionsTitle As System.Windows.Forms.Label
    Friend WithEvents lblDetailedInstructions As System.Windows.Forms.Label
    Friend WithEvents btnCreateNewMeter As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblOldMeter As System.Windows.Forms.Label
    Friend WithEvents numOldMeter As FuelControls.FuelNumber
End Class
