<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeLicenseEdit
    Inherits FuelStdEditCtrl.EditControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.listEmployee = New FuelListBox.FuelListBox()
        Me.dDateExpires = New FuelControls.FuelDate()
        Me.lblDateExpires = New System.Windows.Forms.Label()
        Me.dDateIssued = New FuelControls.FuelDate()
        Me.lblDateIssued = New System.Windows.Forms.Label()
        Me.txtComments = New FuelControls.FuelTextBox()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.txtLicenseNumber = New FuelControls.FuelTextBox()
        Me.lblLicenseNumber = New System.Windows.Forms.Label()
        Me.listTaxCode = New FuelListBox.FuelListBox()
        Me.lblTaxCode = New System.Windows.Forms.Label()
        Me.listLicenseType = New FuelListBox.FuelListBox()
        Me.lblLicenseType = New System.Windows.Forms.Label()
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.lblExempt = New System.Windows.Forms.Label()
        Me.chkExempt = New FuelControls.FuelCheckBox()
        Me.SuspendLayout()
        '
        'listEmployee
        '
        Me.listEmployee.BackColor = System.Drawing.SystemColors.Control
        Me.listEmployee.DepartmentID = 0
        Me.listEmployee.Location = New System.Drawing.Point(204, 85)
        Me.listEmployee.LocationID = 0
        Me.listEmployee.Name = "listEmployee"
        Me.listEmployee.PrimaryKey = 0
        Me.listEmployee.Size = New System.Drawing.Size(260, 21)
        Me.listEmployee.TabIndex = 2
        Me.listEmployee.ValidText = "UNKNOWN"
        '
        'dDateExpires
        '
        Me.dDateExpires.Location = New System.Drawing.Point(204, 270)
        Me.dDateExpires.Name = "dDateExpires"
        Me.dDateExpires.Size = New System.Drawing.Size(75, 20)
        Me.dDateExpires.TabIndex = 14
        '
        'lblDateExpires
        '
        Me.lblDateExpires.AutoSize = True
        Me.lblDateExpires.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDateExpires.Location = New System.Drawing.Point(92, 273)
        Me.lblDateExpires.Name = "lblDateExpires"
        Me.lblDateExpires.Size = New System.Drawing.Size(74, 13)
        Me.lblDateExpires.TabIndex = 13
        Me.lblDateExpires.Text = "lblDateExpires"
        '
        'dDateIssued
        '
        Me.dDateIssued.Location = New System.Drawing.Point(204, 243)
        Me.dDateIssued.Name = "dDateIssued"
        Me.dDateIssued.Size = New System.Drawing.Size(75, 20)
        Me.dDateIssued.TabIndex = 12
        '
        'lblDateIssued
        '
        Me.lblDateIssued.AutoSize = True
        Me.lblDateIssued.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDateIssued.Location = New System.Drawing.Point(92, 246)
        Me.lblDateIssued.Name = "lblDateIssued"
        Me.lblDateIssued.Size = New System.Drawing.Size(71, 13)
        Me.lblDateIssued.TabIndex = 11
        Me.lblDateIssued.Text = "lblDateIssued"
        '
        'txtComments
        '
        Me.txtComments.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComments.Location = New System.Drawing.Point(204, 194)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(303, 43)
        Me.txtComments.TabIndex = 10
        Me.txtComments.ValidText = ""
        '
        'lblComments
        '
        Me.lblComments.AutoSize = True
        Me.lblComments.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblComments.Location = New System.Drawing.Point(92, 197)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.Size = New System.Drawing.Size(66, 13)
        Me.lblComments.TabIndex = 9
        Me.lblComments.Text = "lblComments"
        '
        'txtLicenseNumber
        '
        Me.txtLicenseNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLicenseNumber.Location = New System.Drawing.Point(204, 167)
        Me.txtLicenseNumber.Name = "txtLicenseNumber"
        Me.txtLicenseNumber.Size = New System.Drawing.Size(303, 20)
        Me.txtLicenseNumber.TabIndex = 8
        Me.txtLicenseNumber.ValidText = ""
        '
        'lblLicenseNumber
        '
        Me.lblLicenseNumber.AutoSize = True
        Me.lblLicenseNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLicenseNumber.Location = New System.Drawing.Point(92, 170)
        Me.lblLicenseNumber.Name = "lblLicenseNumber"
        Me.lblLicenseNumber.Size = New System.Drawing.Size(91, 13)
        Me.lblLicenseNumber.TabIndex = 7
        Me.lblLicenseNumber.Text = "lblLicenseNumber"
        '
        'listTaxCode
        '
        Me.listTaxCode.BackColor = System.Drawing.SystemColors.Control
        Me.listTaxCode.DepartmentID = 0
        Me.listTaxCode.Location = New System.Drawing.Point(204, 140)
        Me.listTaxCode.LocationID = 0
        Me.listTaxCode.Name = "listTaxCode"
        Me.listTaxCode.PrimaryKey = 0
        Me.listTaxCode.Size = New System.Drawing.Size(260, 21)
        Me.listTaxCode.TabIndex = 6
        Me.listTaxCode.ValidText = "UNKNOWN"
        '
        'lblTaxCode
        '
        Me.lblTaxCode.AutoSize = True
        Me.lblTaxCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTaxCode.Location = New System.Drawing.Point(92, 143)
        Me.lblTaxCode.Name = "lblTaxCode"
        Me.lblTaxCode.Size = New System.Drawing.Size(60, 13)
        Me.lblTaxCode.TabIndex = 5
        Me.lblTaxCode.Text = "lblTaxCode"
        '
        'listLicenseType
        '
        Me.listLicenseType.BackColor = System.Drawing.SystemColors.Control
        Me.listLicenseType.DepartmentID = 0
        Me.listLicenseType.Location = New System.Drawing.Point(204, 111)
        Me.listLicenseType.LocationID = 0
        Me.listLicenseType.Name = "listLicenseType"
        Me.listLicenseType.PrimaryKey = 0
        Me.listLicenseType.Size = New System.Drawing.Size(260, 21)
        Me.listLicenseType.TabIndex = 4
        Me.listLicenseType.ValidText = "UNKNOWN"
        '
        'lblLicenseType
        '
        Me.lblLicenseType.AutoSize = True
        Me.lblLicenseType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLicenseType.Location = New System.Drawing.Point(92, 114)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.Size = New System.Drawing.Size(78, 13)
        Me.lblLicenseType.TabIndex = 3
        Me.lblLicenseType.Text = "lblLicenseType"
        '
        'lblEmployee
        '
        Me.lblEmployee.AutoSize = True
        Me.lblEmployee.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmployee.Location = New System.Drawing.Point(92, 88)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(63, 13)
        Me.lblEmployee.TabIndex = 1
        Me.lblEmployee.Text = "lblEmployee"
        '
        'lblExempt
        '
        Me.lblExempt.AutoSize = True
        Me.lblExempt.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExempt.Location = New System.Drawing.Point(92, 299)
        Me.lblExempt.Name = "lblExempt"
        Me.lblExempt.Size = New System.Drawing.Size(52, 13)
        Me.lblExempt.TabIndex = 15
        Me.lblExempt.Text = "lblExempt"
        '
        'chkExempt
        '
        Me.chkExempt.AutoSize = True
        Me.chkExempt.Location = New System.Drawing.Point(204, 298)
        Me.chkExempt.Name = "chkExempt"
        Me.chkExempt.Size = New System.Drawing.Size(44, 17)
        Me.chkExempt.TabIndex = 16
        Me.chkExempt.Text = "Yes"
        Me.chkExempt.UseVisualStyleBackColor = True
        Me.chkExempt.ValidValue = False
        '
        'EmployeeLicenseEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.chkExempt)
        Me.Controls.Add(Me.lblExempt)
        Me.Controls.Add(Me.listEmployee)
        Me.Controls.Add(Me.dDateExpires)
        Me.Controls.Add(Me.lblDateExpires)
        Me.Controls.Add(Me.dDateIssued)
        Me.Controls.Add(Me.lblDateIssued)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.lblComments)
        Me.Controls.Add(Me.txtLicenseNumber)
        Me.Controls.Add(Me.lblLicenseNumber)
        Me.Controls.Add(Me.listTaxCode)
        Me.Controls.Add(Me.lblTaxCode)
        Me.Controls.Add(Me.listLicenseType)
        Me.Controls.Add(Me.lblLicenseType)
        Me.Controls.Add(Me.lblEmployee)
        Me.Name = "EmployeeLicenseEdit"
        Me.Size = New System.Drawing.Size(671, 408)
        Me.Controls.SetChildIndex(Me.lblEmployee, 0)
        Me.Controls.SetChildIndex(Me.lblLicenseType, 0)
        Me.Controls.SetChildIndex(Me.listLicenseType, 0)
        Me.Controls.SetChildIndex(Me.lblTaxCode, 0)
        Me.Controls.SetChildIndex(Me.listTaxCode, 0)
        Me.Controls.SetChildIndex(Me.lblLicenseNumber, 0)
        Me.Controls.SetChildIndex(Me.txtLicenseNumber, 0)
        Me.Controls.SetChildIndex(Me.lblComments, 0)
        Me.Controls.SetChildIndex(Me.txtComments, 0)
        Me.Controls.SetChildIndex(Me.lblDateIssued, 0)
        Me.Controls.SetChildIndex(Me.dDateIssued, 0)
        Me.Controls.SetChildIndex(Me.lblDateExpires, 0)
        Me.Controls.SetChildIndex(Me.dDateExpires, 0)
        Me.Controls.SetChildIndex(Me.listEmployee, 0)
        Me.Controls.SetChildIndex(Me.lblExempt, 0)
        Me.Controls.SetChildIndex(Me.chkExempt, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listEmployee As FuelListBox.FuelListBox
    Friend WithEvents dDateExpires As FuelControls.FuelDate
    Friend WithEvents lblDateExpires As System.Windows.Forms.Label
    Friend WithEvents dDateIssued As FuelControls.FuelDate
    Friend WithEvents lblDateIssued As System.Windows.Forms.Label
    Friend WithEvents txtComments As FuelControls.FuelTextBox
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents txtLicenseNumber As FuelControls.FuelTextBox
    Friend WithEvents lblLicenseNumber As System.Windows.Forms.Label
    Friend WithEvents listTaxCode As FuelListBox.FuelListBox
    Friend WithEvents lblTaxCode As System.Windows.Forms.Label
    Friend WithEvents listLicenseType As FuelListBox.FuelListBox
    Friend WithEvents lblLicenseType As System.Windows.Forms.Label
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents lblExempt As System.Windows.Forms.Label
    Friend WithEvents chkExempt As FuelControls.FuelCheckBox

End Class
