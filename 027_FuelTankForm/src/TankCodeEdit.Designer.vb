<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TankCodeEdit
    Inherits FuelStdEditCtrl.EditControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkActive = New FuelControls.FuelCheckBox
        Me.lblActive = New System.Windows.Forms.Label
        Me.txtTankCode = New FuelControls.FuelTextBox
        Me.lblTankCode = New System.Windows.Forms.Label
        Me.numFuelCost = New FuelControls.FuelNumber
        Me.lblFuelCost = New System.Windows.Forms.Label
        Me.numQtyOnHand = New FuelControls.FuelNumber
        Me.lblQtyOnHand = New System.Windows.Forms.Label
        Me.listTypeFluidCode = New FuelListBox.FuelListBox
        Me.lblTypeFluidCode = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActive.Location = New System.Drawing.Point(154, 100)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(44, 17)
        Me.chkActive.TabIndex = 3
        Me.chkActive.Text = "Yes"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.ValidValue = 0
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActive.Location = New System.Drawing.Point(60, 101)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(47, 13)
        Me.lblActive.TabIndex = 2
        Me.lblActive.Text = "lblActive"
        '
        'txtTankCode
        '
        Me.txtTankCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTankCode.Location = New System.Drawing.Point(154, 72)
        Me.txtTankCode.Name = "txtTankCode"
        Me.txtTankCode.Size = New System.Drawing.Size(260, 20)
        Me.txtTankCode.TabIndex = 1
        Me.txtTankCode.ValidText = ""
        '
        'lblTankCode
        '
        Me.lblTankCode.AutoSize = True
        Me.lblTankCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTankCode.Location = New System.Drawing.Point(60, 75)
        Me.lblTankCode.Name = "lblTankCode"
        Me.lblTankCode.Size = New System.Drawing.Size(67, 13)
        Me.lblTankCode.TabIndex = 0
        Me.lblTankCode.Text = "lblTankCode"
        '
        'numFuelCost
        '
        Me.numFuelCost.DecimalPlaces = 0
        Me.numFuelCost.Location = New System.Drawing.Point(154, 176)
        Me.numFuelCost.Name = "numFuelCost"
        Me.numFuelCost.Size = New System.Drawing.Size(83, 20)
        Me.numFuelCost.TabIndex = 9
        Me.numFuelCost.Text = "0"
        Me.numFuelCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numFuelCost.TypeNumber = 0
        '
        'lblFuelCost
        '
        Me.lblFuelCost.AutoSize = True
        Me.lblFuelCost.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFuelCost.Location = New System.Drawing.Point(60, 179)
        Me.lblFuelCost.Name = "lblFuelCost"
        Me.lblFuelCost.Size = New System.Drawing.Size(58, 13)
        Me.lblFuelCost.TabIndex = 8
        Me.lblFuelCost.Text = "lblFuelCost"
        '
        'numQtyOnHand
        '
        Me.numQtyOnHand.DecimalPlaces = 0
        Me.numQtyOnHand.Location = New System.Drawing.Point(154, 150)
        Me.numQtyOnHand.Name = "numQtyOnHand"
        Me.numQtyOnHand.Size = New System.Drawing.Size(83, 20)
        Me.numQtyOnHand.TabIndex = 7
        Me.numQtyOnHand.Text = "0"
        Me.numQtyOnHand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numQtyOnHand.TypeNumber = 0
        '
        'lblQtyOnHand
        '
        Me.lblQtyOnHand.AutoSize = True
        Me.lblQtyOnHand.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblQtyOnHand.Location = New System.Drawing.Point(60, 153)
        Me.lblQtyOnHand.Name = "lblQtyOnHand"
        Me.lblQtyOnHand.Size = New System.Drawing.Size(73, 13)
        Me.lblQtyOnHand.TabIndex = 6
        Me.lblQtyOnHand.Text = "lblQtyOnHand"
        '
        'listTypeFluidCode
        '
        Me.listTypeFluidCode.BackColor = System.Drawing.SystemColors.Control
        Me.listTypeFluidCode.DepartmentID = 0
        Me.listTypeFluidCode.Location = New System.Drawing.Point(154, 123)
        Me.listTypeFluidCode.LocationID = 0
        Me.listTypeFluidCode.Name = "listTypeFluidCode"
        Me.listTypeFluidCode.PrimaryKey = 0
        Me.listTypeFluidCode.ShowShortCut = True
        Me.listTypeFluidCode.Size = New System.Drawing.Size(260, 21)
        Me.listTypeFluidCode.TabIndex = 5
        Me.listTypeFluidCode.ValidText = "UNKNOWN"
        '
        'lblTypeFluidCode
        '
        Me.lblTypeFluidCode.AutoSize = True
        Me.lblTypeFluidCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTypeFluidCode.Location = New System.Drawing.Point(60, 126)
        Me.lblTypeFluidCode.Name = "lblTypeFluidCode"
        Me.lblTypeFluidCode.Size = New System.Drawing.Size(88, 13)
        Me.lblTypeFluidCode.TabIndex = 4
        Me.lblTypeFluidCode.Text = "lblTypeFluidCode"
        '
        'TankCodeEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.listTypeFluidCode)
        Me.Controls.Add(Me.lblTypeFluidCode)
        Me.Controls.Add(Me.numFuelCost)
        Me.Controls.Add(Me.lblFuelCost)
        Me.Controls.Add(Me.numQtyOnHand)
        Me.Controls.Add(Me.lblQtyOnHand)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.lblActive)
        Me.Controls.Add(Me.txtTankCode)
        Me.Controls.Add(Me.lblTankCode)
        Me.Name = "TankCodeEdit"
        Me.Size = New System.Drawing.Size(639, 365)
        Me.Controls.SetChildIndex(Me.lblTankCode, 0)
        Me.Controls.SetChildIndex(Me.txtTankCode, 0)
        Me.Controls.SetChildIndex(Me.lblActive, 0)
        Me.Controls.SetChildIndex(Me.chkActive, 0)
        Me.Controls.SetChildIndex(Me.lblQtyOnHand, 0)
        Me.Controls.SetChildIndex(Me.numQtyOnHand, 0)
        Me.Controls.SetChildIndex(Me.lblFuelCost, 0)
        Me.Controls.SetChildIndex(Me.numFuelCost, 0)
        Me.Controls.SetChildIndex(Me.lblTypeFluidCode, 0)
        Me.Controls.SetChildIndex(Me.listTypeFluidCode, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkActive As FuelControls.FuelCheckBox
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents txtTankCode As FuelControls.FuelTextBox
    Friend WithEvents lblTankCode As System.Windows.Forms.Label
    Friend WithEvents numFuelCost As FuelControls.FuelNumber
    Friend WithEvents lblFuelCost As System.Windows.Forms.Label
    Friend WithEvents numQtyOnHand As FuelControls.FuelNumber
    Friend WithEvents lblQtyOnHand As System.Windows.Forms.Label
    Friend WithEvents listTypeFluidCode As FuelListBox.FuelListBox
    Friend WithEvents lblTypeFluidCode As System.Windows.Forms.Label
End Class
