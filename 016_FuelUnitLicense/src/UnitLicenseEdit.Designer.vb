<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitLicenseEdit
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
        Me.txtNotes = New FuelControls.FuelTextBox
        Me.lblNotes = New System.Windows.Forms.Label
        Me.txtLicenseNumber = New FuelControls.FuelTextBox
        Me.lblLicenseNumber = New System.Windows.Forms.Label
        Me.chkActiveUnit = New FuelControls.FuelCheckBox
        Me.dExpirationDate = New FuelControls.FuelDate
        Me.lblLicenseType = New System.Windows.Forms.Label
        Me.lblActiveUnit = New System.Windows.Forms.Label
        Me.lblExpirationDate = New System.Windows.Forms.Label
        Me.listLicenseTypeCode = New FuelListBox.FuelListBox
        Me.lblRenewalAmount = New System.Windows.Forms.Label
        Me.numAmount = New FuelControls.FuelNumber
        Me.listUnitID = New FuelListBox.FuelListBox
        Me.lblTaxCode = New System.Windows.Forms.Label
        Me.listTaxCode = New FuelListBox.FuelListBox
        Me.lblUnitID = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtNotes
        '
        Me.txtNotes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNotes.Location = New System.Drawing.Point(177, 248)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(386, 82)
        Me.txtNotes.TabIndex = 16
        Me.txtNotes.ValidText = ""
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNotes.Location = New System.Drawing.Point(75, 251)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(45, 13)
        Me.lblNotes.TabIndex = 15
        Me.lblNotes.Text = "lblNotes"
        '
        'txtLicenseNumber
        '
        Me.txtLicenseNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLicenseNumber.Location = New System.Drawing.Point(177, 170)
        Me.txtLicenseNumber.Name = "txtLicenseNumber"
        Me.txtLicenseNumber.Size = New System.Drawing.Size(260, 20)
        Me.txtLicenseNumber.TabIndex = 10
        Me.txtLicenseNumber.ValidText = ""
        '
        'lblLicenseNumber
        '
        Me.lblLicenseNumber.AutoSize = True
        Me.lblLicenseNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLicenseNumber.Location = New System.Drawing.Point(75, 173)
        Me.lblLicenseNumber.Name = "lblLicenseNumber"
        Me.lblLicenseNumber.Size = New System.Drawing.Size(91, 13)
        Me.lblLicenseNumber.TabIndex = 9
        Me.lblLicenseNumber.Text = "lblLicenseNumber"
        '
        'chkActiveUnit
        '
        Me.chkActiveUnit.AutoSize = True
        Me.chkActiveUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActiveUnit.Location = New System.Drawing.Point(519, 92)
        Me.chkActiveUnit.Name = "chkActiveUnit"
        Me.chkActiveUnit.Size = New System.Drawing.Size(44, 17)
        Me.chkActiveUnit.TabIndex = 4
        Me.chkActiveUnit.Text = "Yes"
        Me.chkActiveUnit.UseVisualStyleBackColor = True
        Me.chkActiveUnit.ValidValue = False
        '
        'dExpirationDate
        '
        Me.dExpirationDate.Location = New System.Drawing.Point(177, 196)
        Me.dExpirationDate.Name = "dExpirationDate"
        Me.dExpirationDate.Size = New System.Drawing.Size(75, 20)
        Me.dExpirationDate.TabIndex = 12
        '
        'lblLicenseType
        '
        Me.lblLicenseType.AutoSize = True
        Me.lblLicenseType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLicenseType.Location = New System.Drawing.Point(75, 120)
        Me.lblLicenseType.Name = "lblLicenseType"
        Me.lblLicenseType.Size = New System.Drawing.Size(78, 13)
        Me.lblLicenseType.TabIndex = 5
        Me.lblLicenseType.Text = "lblLicenseType"
        '
        'lblActiveUnit
        '
        Me.lblActiveUnit.AutoSize = True
        Me.lblActiveUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActiveUnit.Location = New System.Drawing.Point(447, 93)
        Me.lblActiveUnit.Name = "lblActiveUnit"
        Me.lblActiveUnit.Size = New System.Drawing.Size(66, 13)
        Me.lblActiveUnit.TabIndex = 3
        Me.lblActiveUnit.Text = "lblActiveUnit"
        '
        'lblExpirationDate
        '
        Me.lblExpirationDate.AutoSize = True
        Me.lblExpirationDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExpirationDate.Location = New System.Drawing.Point(75, 199)
        Me.lblExpirationDate.Name = "lblExpirationDate"
        Me.lblExpirationDate.Size = New System.Drawing.Size(86, 13)
        Me.lblExpirationDate.TabIndex = 11
        Me.lblExpirationDate.Text = "lblExpirationDate"
        '
        'listLicenseTypeCode
        '
        Me.listLicenseTypeCode.BackColor = System.Drawing.SystemColors.Control
        Me.listLicenseTypeCode.DepartmentID = 0
        Me.listLicenseTypeCode.Location = New System.Drawing.Point(177, 116)
        Me.listLicenseTypeCode.LocationID = 0
        Me.listLicenseTypeCode.Name = "listLicenseTypeCode"
        Me.listLicenseTypeCode.PrimaryKey = 0
        Me.listLicenseTypeCode.Size = New System.Drawing.Size(260, 21)
        Me.listLicenseTypeCode.TabIndex = 6
        Me.listLicenseTypeCode.ValidText = "UNKNOWN"
        '
        'lblRenewalAmount
        '
        Me.lblRenewalAmount.AutoSize = True
        Me.lblRenewalAmount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblRenewalAmount.Location = New System.Drawing.Point(75, 225)
        Me.lblRenewalAmount.Name = "lblRenewalAmount"
        Me.lblRenewalAmount.Size = New System.Drawing.Size(95, 13)
        Me.lblRenewalAmount.TabIndex = 13
        Me.lblRenewalAmount.Text = "lblRenewalAmount"
        '
        'numAmount
        '
        Me.numAmount.DecimalPlaces = 0
        Me.numAmount.Location = New System.Drawing.Point(177, 222)
        Me.numAmount.Name = "numAmount"
        Me.numAmount.Size = New System.Drawing.Size(63, 20)
        Me.numAmount.TabIndex = 14
        Me.numAmount.Text = "0"
        Me.numAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numAmount.TypeNumber = CType(0, Short)
        '
        'listUnitID
        '
        Me.listUnitID.BackColor = System.Drawing.SystemColors.Control
        Me.listUnitID.DepartmentID = 0
        Me.listUnitID.Location = New System.Drawing.Point(177, 89)
        Me.listUnitID.LocationID = 0
        Me.listUnitID.Name = "listUnitID"
        Me.listUnitID.PrimaryKey = 0
        Me.listUnitID.Size = New System.Drawing.Size(180, 21)
        Me.listUnitID.TabIndex = 2
        Me.listUnitID.ValidText = "UNKNOWN"
        '
        'lblTaxCode
        '
        Me.lblTaxCode.AutoSize = True
        Me.lblTaxCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTaxCode.Location = New System.Drawing.Point(75, 146)
        Me.lblTaxCode.Name = "lblTaxCode"
        Me.lblTaxCode.Size = New System.Drawing.Size(60, 13)
        Me.lblTaxCode.TabIndex = 7
        Me.lblTaxCode.Text = "lblTaxCode"
        '
        'listTaxCode
        '
        Me.listTaxCode.BackColor = System.Drawing.SystemColors.Control
        Me.listTaxCode.DepartmentID = 0
        Me.listTaxCode.Location = New System.Drawing.Point(177, 143)
        Me.listTaxCode.LocationID = 0
        Me.listTaxCode.Name = "listTaxCode"
        Me.listTaxCode.PrimaryKey = 0
        Me.listTaxCode.Size = New System.Drawing.Size(260, 21)
        Me.listTaxCode.TabIndex = 8
        Me.listTaxCode.ValidText = "UNKNOWN"
        '
        'lblUnitID
        '
        Me.lblUnitID.AutoSize = True
        Me.lblUnitID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblUnitID.Location = New System.Drawing.Point(75, 93)
        Me.lblUnitID.Name = "lblUnitID"
        Me.lblUnitID.Size = New System.Drawing.Size(47, 13)
        Me.lblUnitID.TabIndex = 1
        Me.lblUnitID.Text = "lblUnitID"
        '
        'UnitLicenseEdit
        '
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txtLicenseNumber)
        Me.Controls.Add(Me.lblLicenseNumber)
        Me.Controls.Add(Me.chkActiveUnit)
        Me.Controls.Add(Me.dExpirationDate)
        Me.Controls.Add(Me.lblLicenseType)
        Me.Controls.Add(Me.lblActiveUnit)
        Me.Controls.Add(Me.lblExpirationDate)
        Me.Controls.Add(Me.listLicenseTypeCode)
        Me.Controls.Add(Me.lblRenewalAmount)
        Me.Controls.Add(Me.numAmount)
        Me.Controls.Add(Me.listUnitID)
        Me.Controls.Add(Me.lblTaxCode)
        Me.Controls.Add(Me.listTaxCode)
        Me.Controls.Add(Me.lblUnitID)
        Me.Name = "UnitLicenseEdit"
        Me.Size = New System.Drawing.Size(636, 383)
        Me.Controls.SetChildIndex(Me.lblUnitID, 0)
        Me.Controls.SetChildIndex(Me.listTaxCode, 0)
        Me.Controls.SetChildIndex(Me.lblTaxCode, 0)
        Me.Controls.SetChildIndex(Me.listUnitID, 0)
        Me.Controls.SetChildIndex(Me.numAmount, 0)
        Me.Controls.SetChildIndex(Me.lblRenewalAmount, 0)
        Me.Controls.SetChildIndex(Me.listLicenseTypeCode, 0)
        Me.Controls.SetChildIndex(Me.lblExpirationDate, 0)
        Me.Controls.SetChildIndex(Me.lblActiveUnit, 0)
        Me.Controls.SetChildIndex(Me.lblLicenseType, 0)
        Me.Controls.SetChildIndex(Me.dExpirationDate, 0)
        Me.Controls.SetChildIndex(Me.chkActiveUnit, 0)
        Me.Controls.SetChildIndex(Me.lblLicenseNumber, 0)
        Me.Controls.SetChildIndex(Me.txtLicenseNumber, 0)
        Me.Controls.SetChildIndex(Me.lblNotes, 0)
        Me.Controls.SetChildIndex(Me.txtNotes, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNotes As FuelControls.FuelTextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtLicenseNumber As FuelControls.FuelTextBox
    Friend WithEvents lblLicenseNumber As System.Windows.Forms.Label
    Friend WithEvents chkActiveUnit As FuelControls.FuelCheckBox
    Friend WithEvents dExpirationDate As FuelControls.FuelDate
    Friend WithEvents lblLicenseType As System.Windows.Forms.Label
    Friend WithEvents lblActiveUnit As System.Windows.Forms.Label
    Friend WithEvents lblExpirationDate As System.Windows.Forms.Label
    Friend WithEvents listLicenseTypeCode As FuelListBox.FuelListBox
    Friend WithEvents lblRenewalAmount As System.Windows.Forms.Label
    Friend WithEvents numAmount As FuelControls.FuelNumber
    Friend WithEvents listUnitID As FuelListBox.FuelListBox
    Friend WithEvents lblTaxCode As System.Windows.Forms.Label
    Friend WithEvents listTaxCode As FuelListBox.FuelListBox
    Friend WithEvents lblUnitID As System.Windows.Forms.Label
End Class
