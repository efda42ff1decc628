<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitMeterEdit
    Inherits FuelStdEditCtrl.EditControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtUnitID = New FuelControls.FuelTextBox
        Me.txtMeterType = New FuelControls.FuelTextBox
        Me.lblMeterType = New System.Windows.Forms.Label
        Me.numMeterNumber = New FuelControls.FuelNumber
        Me.lblMeterNumber = New System.Windows.Forms.Label
        Me.txtDescription = New FuelControls.FuelTextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.chkActiveUnit = New FuelControls.FuelCheckBox
        Me.numLastReading = New FuelControls.FuelNumber
        Me.lblActiveUnit = New System.Windows.Forms.Label
        Me.lblLastReading = New System.Windows.Forms.Label
        Me.dStopDate = New FuelControls.FuelDate
        Me.lblStopDate = New System.Windows.Forms.Label
        Me.dStartDate = New FuelControls.FuelDate
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.lblUnitID = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtUnitID
        '
        Me.txtUnitID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUnitID.Location = New System.Drawing.Point(168, 87)
        Me.txtUnitID.Name = "txtUnitID"
        Me.txtUnitID.Size = New System.Drawing.Size(117, 20)
        Me.txtUnitID.TabIndex = 2
        Me.txtUnitID.ValidText = ""
        '
        'txtMeterType
        '
        Me.txtMeterType.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMeterType.Location = New System.Drawing.Point(168, 139)
        Me.txtMeterType.Name = "txtMeterType"
        Me.txtMeterType.Size = New System.Drawing.Size(158, 20)
        Me.txtMeterType.TabIndex = 8
        Me.txtMeterType.ValidText = ""
        '
        'lblMeterType
        '
        Me.lblMeterType.AutoSize = True
        Me.lblMeterType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMeterType.Location = New System.Drawing.Point(71, 142)
        Me.lblMeterType.Name = "lblMeterType"
        Me.lblMeterType.Size = New System.Drawing.Size(68, 13)
        Me.lblMeterType.TabIndex = 7
        Me.lblMeterType.Text = "lblMeterType"
        '
        'numMeterNumber
        '
        Me.numMeterNumber.DecimalPlaces = 0
        Me.numMeterNumber.Location = New System.Drawing.Point(168, 113)
        Me.numMeterNumber.Name = "numMeterNumber"
        Me.numMeterNumber.Size = New System.Drawing.Size(68, 20)
        Me.numMeterNumber.TabIndex = 6
        Me.numMeterNumber.Text = "0"
        Me.numMeterNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numMeterNumber.TypeNumber = 0
        '
        'lblMeterNumber
        '
        Me.lblMeterNumber.AutoSize = True
        Me.lblMeterNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblMeterNumber.Location = New System.Drawing.Point(71, 116)
        Me.lblMeterNumber.Name = "lblMeterNumber"
        Me.lblMeterNumber.Size = New System.Drawing.Size(81, 13)
        Me.lblMeterNumber.TabIndex = 5
        Me.lblMeterNumber.Text = "lblMeterNumber"
        '
        'txtDescription
        '
        Me.txtDescription.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDescription.Location = New System.Drawing.Point(168, 217)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(386, 51)
        Me.txtDescription.TabIndex = 14
        Me.txtDescription.ValidText = ""
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDescription.Location = New System.Drawing.Point(71, 220)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(70, 13)
        Me.lblDescription.TabIndex = 13
        Me.lblDescription.Text = "lblDescription"
        '
        'chkActiveUnit
        '
        Me.chkActiveUnit.AutoSize = True
        Me.chkActiveUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActiveUnit.Location = New System.Drawing.Point(510, 89)
        Me.chkActiveUnit.Name = "chkActiveUnit"
        Me.chkActiveUnit.Size = New System.Drawing.Size(44, 17)
        Me.chkActiveUnit.TabIndex = 4
        Me.chkActiveUnit.Text = "Yes"
        Me.chkActiveUnit.UseVisualStyleBackColor = True
        Me.chkActiveUnit.ValidValue = False
        '
        'numLastReading
        '
        Me.numLastReading.DecimalPlaces = 0
        Me.numLastReading.Location = New System.Drawing.Point(168, 274)
        Me.numLastReading.Name = "numLastReading"
        Me.numLastReading.Size = New System.Drawing.Size(68, 20)
        Me.numLastReading.TabIndex = 16
        Me.numLastReading.Text = "0"
        Me.numLastReading.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numLastReading.TypeNumber = 0
        '
        'lblActiveUnit
        '
        Me.lblActiveUnit.AutoSize = True
        Me.lblActiveUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActiveUnit.Location = New System.Drawing.Point(438, 90)
        Me.lblActiveUnit.Name = "lblActiveUnit"
        Me.lblActiveUnit.Size = New System.Drawing.Size(66, 13)
        Me.lblActiveUnit.TabIndex = 3
        Me.lblActiveUnit.Text = "lblActiveUnit"
        '
        'lblLastReading
        '
        Me.lblLastReading.AutoSize = True
        Me.lblLastReading.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLastReading.Location = New System.Drawing.Point(71, 277)
        Me.lblLastReading.Name = "lblLastReading"
        Me.lblLastReading.Size = New System.Drawing.Size(77, 13)
        Me.lblLastReading.TabIndex = 15
        Me.lblLastReading.Text = "lblLastReading"
        '
        'dStopDate
        '
        Me.dStopDate.Location = New System.Drawing.Point(168, 191)
        Me.dStopDate.Name = "dStopDate"
        Me.dStopDate.Size = New System.Drawing.Size(75, 20)
        Me.dStopDate.TabIndex = 12
        '
        'lblStopDate
        '
        Me.lblStopDate.AutoSize = True
        Me.lblStopDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStopDate.Location = New System.Drawing.Point(71, 194)
        Me.lblStopDate.Name = "lblStopDate"
        Me.lblStopDate.Size = New System.Drawing.Size(62, 13)
        Me.lblStopDate.TabIndex = 11
        Me.lblStopDate.Text = "lblStopDate"
        '
        'dStartDate
        '
        Me.dStartDate.Location = New System.Drawing.Point(168, 165)
        Me.dStartDate.Name = "dStartDate"
        Me.dStartDate.Size = New System.Drawing.Size(75, 20)
        Me.dStartDate.TabIndex = 10
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStartDate.Location = New System.Drawing.Point(71, 168)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(62, 13)
        Me.lblStartDate.TabIndex = 9
        Me.lblStartDate.Text = "lblStartDate"
        '
        'lblUnitID
        '
        Me.lblUnitID.AutoSize = True
        Me.lblUnitID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUnitID.Location = New System.Drawing.Point(71, 90)
        Me.lblUnitID.Name = "lblUnitID"
        Me.lblUnitID.Size = New System.Drawing.Size(47, 13)
        Me.lblUnitID.TabIndex = 1
        Me.lblUnitID.Text = "lblUnitID"
        '
        'UnitMeterEdit
        '
        Me.Controls.Add(Me.txtUnitID)
        Me.Controls.Add(Me.txtMeterType)
        Me.Controls.Add(Me.lblMeterType)
        Me.Controls.Add(Me.numMeterNumber)
        Me.Controls.Add(Me.lblMeterNumber)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.chkActiveUnit)
        Me.Controls.Add(Me.numLastReading)
        Me.Controls.Add(Me.lblActiveUnit)
        Me.Controls.Add(Me.lblLastReading)
        Me.Controls.Add(Me.dStopDate)
        Me.Controls.Add(Me.lblStopDate)
        Me.Controls.Add(Me.dStartDate)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.lblUnitID)
        Me.Name = "UnitMeterEdit"
        Me.Size = New System.Drawing.Size(630, 361)
        Me.Controls.SetChildIndex(Me.lblUnitID, 0)
        Me.Controls.SetChildIndex(Me.lblStartDate, 0)
        Me.Controls.SetChildIndex(Me.dStartDate, 0)
        Me.Controls.SetChildIndex(Me.lblStopDate, 0)
        Me.Controls.SetChildIndex(Me.dStopDate, 0)
        Me.Controls.SetChildIndex(Me.lblLastReading, 0)
        Me.Controls.SetChildIndex(Me.lblActiveUnit, 0)
        Me.Controls.SetChildIndex(Me.numLastReading, 0)
        Me.Controls.SetChildIndex(Me.chkActiveUnit, 0)
        Me.Controls.SetChildIndex(Me.lblDescription, 0)
        Me.Controls.SetChildIndex(Me.txtDescription, 0)
        Me.Controls.SetChildIndex(Me.lblMeterNumber, 0)
        Me.Controls.SetChildIndex(Me.numMeterNumber, 0)
        Me.Controls.SetChildIndex(Me.lblMeterType, 0)
        Me.Controls.SetChildIndex(Me.txtMeterType, 0)
        Me.Controls.SetChildIndex(Me.txtUnitID, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUnitID As FuelControls.FuelTextBox
    Friend WithEvents txtMeterType As FuelControls.FuelTextBox
    Public WithEvents lblMeterType As System.Windows.Forms.Label
    Public WithEvents numMeterNumber As FuelControls.FuelNumber
    Public WithEvents lblMeterNumber As System.Windows.Forms.Label
    Friend WithEvents txtDescription As FuelControls.FuelTextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents chkActiveUnit As FuelControls.FuelCheckBox
    Public WithEvents numLastReading As FuelControls.FuelNumber
    Friend WithEvents lblActiveUnit As System.Windows.Forms.Label
    Public WithEvents lblLastReading As System.Windows.Forms.Label
    Friend WithEvents dStopDate As FuelControls.FuelDate
    Friend WithEvents lblStopDate As System.Windows.Forms.Label
    Friend WithEvents dStartDate As FuelControls.FuelDate
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents lblUnitID As System.Windows.Forms.Label

End Class
