<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TypeFluidCodeEdit
    Inherits FuelStdEditCtrl.EditControl

    'Form overrides dispose to clean up the component list.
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
        Me.chkFuelConsumptionReport = New FuelControls.FuelCheckBox
        Me.lblFuelConsumptionReport = New System.Windows.Forms.Label
        Me.chkFuelTaxReport = New FuelControls.FuelCheckBox
        Me.lblFuelTaxReport = New System.Windows.Forms.Label
        Me.cmbUnitOfMeasure = New FuelControls.FuelComboBox
        Me.lblUnitOfMeasure = New System.Windows.Forms.Label
        Me.cmbFluidCategory = New FuelControls.FuelComboBox
        Me.lblFluidCategory = New System.Windows.Forms.Label
        Me.chkActive = New FuelControls.FuelCheckBox
        Me.lblActive = New System.Windows.Forms.Label
        Me.txtTypeFluidCode = New FuelControls.FuelTextBox
        Me.lblTypeFluid = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'chkFuelConsumptionReport
        '
        Me.chkFuelConsumptionReport.AutoSize = True
        Me.chkFuelConsumptionReport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkFuelConsumptionReport.Location = New System.Drawing.Point(227, 204)
        Me.chkFuelConsumptionReport.Name = "chkFuelConsumptionReport"
        Me.chkFuelConsumptionReport.Size = New System.Drawing.Size(44, 17)
        Me.chkFuelConsumptionReport.TabIndex = 12
        Me.chkFuelConsumptionReport.Text = "Yes"
        Me.chkFuelConsumptionReport.UseVisualStyleBackColor = True
        Me.chkFuelConsumptionReport.ValidValue = False
        '
        'lblFuelConsumptionReport
        '
        Me.lblFuelConsumptionReport.AutoSize = True
        Me.lblFuelConsumptionReport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelConsumptionReport.Location = New System.Drawing.Point(82, 205)
        Me.lblFuelConsumptionReport.Name = "lblFuelConsumptionReport"
        Me.lblFuelConsumptionReport.Size = New System.Drawing.Size(130, 13)
        Me.lblFuelConsumptionReport.TabIndex = 11
        Me.lblFuelConsumptionReport.Text = "lblFuelConsumptionReport"
        '
        'chkFuelTaxReport
        '
        Me.chkFuelTaxReport.AutoSize = True
        Me.chkFuelTaxReport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkFuelTaxReport.Location = New System.Drawing.Point(227, 178)
        Me.chkFuelTaxReport.Name = "chkFuelTaxReport"
        Me.chkFuelTaxReport.Size = New System.Drawing.Size(44, 17)
        Me.chkFuelTaxReport.TabIndex = 10
        Me.chkFuelTaxReport.Text = "Yes"
        Me.chkFuelTaxReport.UseVisualStyleBackColor = True
        Me.chkFuelTaxReport.ValidValue = False
        '
        'lblFuelTaxReport
        '
        Me.lblFuelTaxReport.AutoSize = True
        Me.lblFuelTaxReport.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelTaxReport.Location = New System.Drawing.Point(82, 179)
        Me.lblFuelTaxReport.Name = "lblFuelTaxReport"
        Me.lblFuelTaxReport.Size = New System.Drawing.Size(87, 13)
        Me.lblFuelTaxReport.TabIndex = 9
        Me.lblFuelTaxReport.Text = "lblFuelTaxReport"
        '
        'cmbUnitOfMeasure
        '
        Me.cmbUnitOfMeasure.BackColor = System.Drawing.SystemColors.Window
        Me.cmbUnitOfMeasure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnitOfMeasure.FormattingEnabled = True
        Me.cmbUnitOfMeasure.Location = New System.Drawing.Point(227, 149)
        Me.cmbUnitOfMeasure.Name = "cmbUnitOfMeasure"
        Me.cmbUnitOfMeasure.Size = New System.Drawing.Size(154, 21)
        Me.cmbUnitOfMeasure.TabIndex = 8
        Me.cmbUnitOfMeasure.ValidText = ""
        '
        'lblUnitOfMeasure
        '
        Me.lblUnitOfMeasure.AutoSize = True
        Me.lblUnitOfMeasure.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUnitOfMeasure.Location = New System.Drawing.Point(82, 152)
        Me.lblUnitOfMeasure.Name = "lblUnitOfMeasure"
        Me.lblUnitOfMeasure.Size = New System.Drawing.Size(88, 13)
        Me.lblUnitOfMeasure.TabIndex = 7
        Me.lblUnitOfMeasure.Text = "lblUnitOfMeasure"
        '
        'cmbFluidCategory
        '
        Me.cmbFluidCategory.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFluidCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFluidCategory.FormattingEnabled = True
        Me.cmbFluidCategory.Location = New System.Drawing.Point(227, 122)
        Me.cmbFluidCategory.Name = "cmbFluidCategory"
        Me.cmbFluidCategory.Size = New System.Drawing.Size(154, 21)
        Me.cmbFluidCategory.TabIndex = 6
        Me.cmbFluidCategory.ValidText = ""
        '
        'lblFluidCategory
        '
        Me.lblFluidCategory.AutoSize = True
        Me.lblFluidCategory.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFluidCategory.Location = New System.Drawing.Point(82, 125)
        Me.lblFluidCategory.Name = "lblFluidCategory"
        Me.lblFluidCategory.Size = New System.Drawing.Size(81, 13)
        Me.lblFluidCategory.TabIndex = 5
        Me.lblFluidCategory.Text = "lblFluidCategory"
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActive.Location = New System.Drawing.Point(227, 98)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(44, 17)
        Me.chkActive.TabIndex = 4
        Me.chkActive.Text = "Yes"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.ValidValue = False
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActive.Location = New System.Drawing.Point(82, 99)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(47, 13)
        Me.lblActive.TabIndex = 3
        Me.lblActive.Text = "lblActive"
        '
        'txtTypeFluidCode
        '
        Me.txtTypeFluidCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTypeFluidCode.Location = New System.Drawing.Point(227, 70)
        Me.txtTypeFluidCode.Name = "txtTypeFluidCode"
        Me.txtTypeFluidCode.Size = New System.Drawing.Size(231, 20)
        Me.txtTypeFluidCode.TabIndex = 2
        Me.txtTypeFluidCode.ValidText = ""
        '
        'lblTypeFluid
        '
        Me.lblTypeFluid.AutoSize = True
        Me.lblTypeFluid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTypeFluid.Location = New System.Drawing.Point(82, 73)
        Me.lblTypeFluid.Name = "lblTypeFluid"
        Me.lblTypeFluid.Size = New System.Drawing.Size(63, 13)
        Me.lblTypeFluid.TabIndex = 1
        Me.lblTypeFluid.Text = "lblTypeFluid"
        '
        'TypeFluidCodeEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.chkFuelConsumptionReport)
        Me.Controls.Add(Me.lblFuelConsumptionReport)
        Me.Controls.Add(Me.chkFuelTaxReport)
        Me.Controls.Add(Me.lblFuelTaxReport)
        Me.Controls.Add(Me.cmbUnitOfMeasure)
        Me.Controls.Add(Me.lblUnitOfMeasure)
        Me.Controls.Add(Me.cmbFluidCategory)
        Me.Controls.Add(Me.lblFluidCategory)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.lblActive)
        Me.Controls.Add(Me.txtTypeFluidCode)
        Me.Controls.Add(Me.lblTypeFluid)
        Me.Name = "TypeFluidCodeEdit"
        Me.Size = New System.Drawing.Size(644, 430)
        Me.Controls.SetChildIndex(Me.lblTypeFluid, 0)
        Me.Controls.SetChildIndex(Me.txtTypeFluidCode, 0)
        Me.Controls.SetChildIndex(Me.lblActive, 0)
        Me.Controls.SetChildIndex(Me.chkActive, 0)
        Me.Controls.SetChildIndex(Me.lblFluidCategory, 0)
        Me.Controls.SetChildIndex(Me.cmbFluidCategory, 0)
        Me.Controls.SetChildIndex(Me.lblUnitOfMeasure, 0)
        Me.Controls.SetChildIndex(Me.cmbUnitOfMeasure, 0)
        Me.Controls.SetChildIndex(Me.lblFuelTaxReport, 0)
        Me.Controls.SetChildIndex(Me.chkFuelTaxReport, 0)
        Me.Controls.SetChildIndex(Me.lblFuelConsumptionReport, 0)
        Me.Controls.SetChildIndex(Me.chkFuelConsumptionReport, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkFuelConsumptionReport As FuelControls.FuelCheckBox
    Friend WithEvents lblFuelConsumptionReport As System.Windows.Forms.Label
    Friend WithEvents chkFuelTaxReport As FuelControls.FuelCheckBox
    Friend WithEvents lblFuelTaxReport As System.Windows.Forms.Label
    Friend WithEvents cmbUnitOfMeasure As FuelControls.FuelComboBox
    Friend WithEvents lblUnitOfMeasure As System.Windows.Forms.Label
    Friend WithEvents cmbFluidCategory As FuelControls.FuelComboBox
    Friend WithEvents lblFluidCategory As System.Windows.Forms.Label
    Friend WithEvents chkActive As FuelControls.FuelCheckBox
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents txtTypeFluidCode As FuelControls.FuelTextBox
    Friend WithEvents lblTypeFluid As System.Windows.Forms.Label

End Class
