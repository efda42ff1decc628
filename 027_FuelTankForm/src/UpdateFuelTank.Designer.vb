<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateFuelTank
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnUpdateTank = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.grpOption = New System.Windows.Forms.GroupBox
        Me.btnAdjustFuel = New System.Windows.Forms.RadioButton
        Me.btnPurchaesFuel = New System.Windows.Forms.RadioButton
        Me.grpNewValues = New System.Windows.Forms.GroupBox
        Me.numNewTotal = New FuelControls.FuelNumber
        Me.lblNewTotal = New System.Windows.Forms.Label
        Me.numNewCost = New FuelControls.FuelNumber
        Me.lblNewCost = New System.Windows.Forms.Label
        Me.numNewQuantity = New FuelControls.FuelNumber
        Me.lblNewQuantity = New System.Windows.Forms.Label
        Me.grpCurrentValues = New System.Windows.Forms.GroupBox
        Me.numCurrentTotal = New FuelControls.FuelNumber
        Me.lblCurrentTotal = New System.Windows.Forms.Label
        Me.numCurrentCost = New FuelControls.FuelNumber
        Me.lblCurrentCost = New System.Windows.Forms.Label
        Me.numCurrentQuantity = New FuelControls.FuelNumber
        Me.lblCurrentQuantity = New System.Windows.Forms.Label
        Me.grpOption.SuspendLayout()
        Me.grpNewValues.SuspendLayout()
        Me.grpCurrentValues.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnUpdateTank
        '
        Me.btnUpdateTank.Location = New System.Drawing.Point(542, 13)
        Me.btnUpdateTank.Name = "btnUpdateTank"
        Me.btnUpdateTank.Size = New System.Drawing.Size(124, 24)
        Me.btnUpdateTank.TabIndex = 4
        Me.btnUpdateTank.TabStop = False
        Me.btnUpdateTank.Text = "btnUpdateTank"
        Me.btnUpdateTank.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(542, 43)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(124, 24)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(32, 13)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(492, 97)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "lblInstructions"
        '
        'grpOption
        '
        Me.grpOption.Controls.Add(Me.btnAdjustFuel)
        Me.grpOption.Controls.Add(Me.btnPurchaesFuel)
        Me.grpOption.Location = New System.Drawing.Point(81, 123)
        Me.grpOption.Name = "grpOption"
        Me.grpOption.Size = New System.Drawing.Size(521, 64)
        Me.grpOption.TabIndex = 1
        Me.grpOption.TabStop = False
        Me.grpOption.Text = "grpOption"
        '
        'btnAdjustFuel
        '
        Me.btnAdjustFuel.AutoSize = True
        Me.btnAdjustFuel.Location = New System.Drawing.Point(311, 30)
        Me.btnAdjustFuel.Name = "btnAdjustFuel"
        Me.btnAdjustFuel.Size = New System.Drawing.Size(89, 17)
        Me.btnAdjustFuel.TabIndex = 1
        Me.btnAdjustFuel.TabStop = True
        Me.btnAdjustFuel.Text = "btnAdjustFuel"
        Me.btnAdjustFuel.UseVisualStyleBackColor = True
        '
        'btnPurchaesFuel
        '
        Me.btnPurchaesFuel.AutoSize = True
        Me.btnPurchaesFuel.Location = New System.Drawing.Point(96, 30)
        Me.btnPurchaesFuel.Name = "btnPurchaesFuel"
        Me.btnPurchaesFuel.Size = New System.Drawing.Size(105, 17)
        Me.btnPurchaesFuel.TabIndex = 0
        Me.btnPurchaesFuel.TabStop = True
        Me.btnPurchaesFuel.Text = "btnPurchaseFuel"
        Me.btnPurchaesFuel.UseVisualStyleBackColor = True
        '
        'grpNewValues
        '
        Me.grpNewValues.Controls.Add(Me.numNewTotal)
        Me.grpNewValues.Controls.Add(Me.lblNewTotal)
        Me.grpNewValues.Controls.Add(Me.numNewCost)
        Me.grpNewValues.Controls.Add(Me.lblNewCost)
        Me.grpNewValues.Controls.Add(Me.numNewQuantity)
        Me.grpNewValues.Controls.Add(Me.lblNewQuantity)
        Me.grpNewValues.Location = New System.Drawing.Point(81, 206)
        Me.grpNewValues.Name = "grpNewValues"
        Me.grpNewValues.Size = New System.Drawing.Size(248, 144)
        Me.grpNewValues.TabIndex = 2
        Me.grpNewValues.TabStop = False
        Me.grpNewValues.Text = "grpNewValues"
        '
        'numNewTotal
        '
        Me.numNewTotal.DecimalPlaces = 0
        Me.numNewTotal.Location = New System.Drawing.Point(128, 86)
        Me.numNewTotal.Name = "numNewTotal"
        Me.numNewTotal.Size = New System.Drawing.Size(92, 20)
        Me.numNewTotal.TabIndex = 5
        Me.numNewTotal.Text = "0"
        Me.numNewTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numNewTotal.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Number
        '
        'lblNewTotal
        '
        Me.lblNewTotal.AutoSize = True
        Me.lblNewTotal.Location = New System.Drawing.Point(38, 89)
        Me.lblNewTotal.Name = "lblNewTotal"
        Me.lblNewTotal.Size = New System.Drawing.Size(63, 13)
        Me.lblNewTotal.TabIndex = 4
        Me.lblNewTotal.Text = "lblNewTotal"
        '
        'numNewCost
        '
        Me.numNewCost.DecimalPlaces = 0
        Me.numNewCost.Location = New System.Drawing.Point(128, 60)
        Me.numNewCost.Name = "numNewCost"
        Me.numNewCost.Size = New System.Drawing.Size(92, 20)
        Me.numNewCost.TabIndex = 3
        Me.numNewCost.Text = "0"
        Me.numNewCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numNewCost.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Number
        '
        'lblNewCost
        '
        Me.lblNewCost.AutoSize = True
        Me.lblNewCost.Location = New System.Drawing.Point(38, 63)
        Me.lblNewCost.Name = "lblNewCost"
        Me.lblNewCost.Size = New System.Drawing.Size(60, 13)
        Me.lblNewCost.TabIndex = 2
        Me.lblNewCost.Text = "lblNewCost"
        '
        'numNewQuantity
        '
        Me.numNewQuantity.DecimalPlaces = 0
        Me.numNewQuantity.Location = New System.Drawing.Point(128, 34)
        Me.numNewQuantity.Name = "numNewQuantity"
        Me.numNewQuantity.Size = New System.Drawing.Size(92, 20)
        Me.numNewQuantity.TabIndex = 1
        Me.numNewQuantity.Text = "0"
        Me.numNewQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numNewQuantity.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Number
        '
        'lblNewQuantity
        '
        Me.lblNewQuantity.AutoSize = True
        Me.lblNewQuantity.Location = New System.Drawing.Point(38, 37)
        Me.lblNewQuantity.Name = "lblNewQuantity"
        Me.lblNewQuantity.Size = New System.Drawing.Size(78, 13)
        Me.lblNewQuantity.TabIndex = 0
        Me.lblNewQuantity.Text = "lblNewQuantity"
        '
        'grpCurrentValues
        '
        Me.grpCurrentValues.Controls.Add(Me.numCurrentTotal)
        Me.grpCurrentValues.Controls.Add(Me.lblCurrentTotal)
        Me.grpCurrentValues.Controls.Add(Me.numCurrentCost)
        Me.grpCurrentValues.Controls.Add(Me.lblCurrentCost)
        Me.grpCurrentValues.Controls.Add(Me.numCurrentQuantity)
        Me.grpCurrentValues.Controls.Add(Me.lblCurrentQuantity)
        Me.grpCurrentValues.Location = New System.Drawing.Point(354, 206)
        Me.grpCurrentValues.Name = "grpCurrentValues"
        Me.grpCurrentValues.Size = New System.Drawing.Size(248, 144)
        Me.grpCurrentValues.TabIndex = 3
        Me.grpCurrentValues.TabStop = False
        Me.grpCurrentValues.Text = "grpCurrentValues"
        '
        'numCurrentTotal
        '
        Me.numCurrentTotal.DecimalPlaces = 0
        Me.numCurrentTotal.Location = New System.Drawing.Point(125, 86)
        Me.numCurrentTotal.Name = "numCurrentTotal"
        Me.numCurrentTotal.Size = New System.Drawing.Size(92, 20)
        Me.numCurrentTotal.TabIndex = 5
        Me.numCurrentTotal.Text = "0"
        Me.numCurrentTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCurrentTotal.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Number
        '
        'lblCurrentTotal
        '
        Me.lblCurrentTotal.AutoSize = True
        Me.lblCurrentTotal.Location = New System.Drawing.Point(35, 89)
        Me.lblCurrentTotal.Name = "lblCurrentTotal"
        Me.lblCurrentTotal.Size = New System.Drawing.Size(75, 13)
        Me.lblCurrentTotal.TabIndex = 4
        Me.lblCurrentTotal.Text = "lblCurrentTotal"
        '
        'numCurrentCost
        '
        Me.numCurrentCost.DecimalPlaces = 0
        Me.numCurrentCost.Location = New System.Drawing.Point(125, 60)
        Me.numCurrentCost.Name = "numCurrentCost"
        Me.numCurrentCost.Size = New System.Drawing.Size(92, 20)
        Me.numCurrentCost.TabIndex = 3
        Me.numCurrentCost.Text = "0"
        Me.numCurrentCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCurrentCost.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Number
        '
        'lblCurrentCost
        '
        Me.lblCurrentCost.AutoSize = True
        Me.lblCurrentCost.Location = New System.Drawing.Point(35, 63)
        Me.lblCurrentCost.Name = "lblCurrentCost"
        Me.lblCurrentCost.Size = New System.Drawing.Size(72, 13)
        Me.lblCurrentCost.TabIndex = 2
        Me.lblCurrentCost.Text = "lblCurrentCost"
        '
        'numCurrentQuantity
        '
        Me.numCurrentQuantity.DecimalPlaces = 0
        Me.numCurrentQuantity.Location = New System.Drawing.Point(125, 34)
        Me.numCurrentQuantity.Name = "numCurrentQuantity"
        Me.numCurrentQuantity.Size = New System.Drawing.Size(92, 20)
        Me.numCurrentQuantity.TabIndex = 1
        Me.numCurrentQuantity.Text = "0"
        Me.numCurrentQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numCurrentQuantity.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Number
        '
        'lblCurrentQuantity
        '
        Me.lblCurrentQuantity.AutoSize = True
        Me.lblCurrentQuantity.Location = New System.Drawing.Point(35, 37)
        Me.lblCurrentQuantity.Name = "lblCurrentQuantity"
        Me.lblCurrentQuantity.Size = New System.Drawing.Size(90, 13)
        Me.lblCurrentQuantity.TabIndex = 0
        Me.lblCurrentQuantity.Text = "lblCurrentQuantity"
        '
        'UpdateFuelTank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSalmon
        Me.ClientSize = New System.Drawing.Size(683, 388)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpCurrentValues)
        Me.Controls.Add(Me.grpNewValues)
        Me.Controls.Add(Me.grpOption)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpdateTank)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "UpdateFuelTank"
        Me.ShowInTaskbar = False
        Me.Text = "UpdateFuelTank"
        Me.grpOption.ResumeLayout(False)
        Me.grpOption.PerformLayout()
        Me.grpNewValues.ResumeLayout(False)
        Me.grpNewValues.PerformLayout()
        Me.grpCurrentValues.ResumeLayout(False)
        Me.grpCurrentValues.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnUpdateTank As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents grpOption As System.Windows.Forms.GroupBox
    Friend WithEvents btnAdjustFuel As System.Windows.Forms.RadioButton
    Friend WithEvents btnPurchaesFuel As System.Windows.Forms.RadioButton
    Friend WithEvents grpNewValues As System.Windows.Forms.GroupBox
    Friend WithEvents numNewTotal As FuelControls.FuelNumber
    Friend WithEvents lblNewTotal As System.Windows.Forms.Label
    Friend WithEvents numNewCost As FuelControls.FuelNumber
    Friend WithEvents lblNewCost As System.Windows.Forms.Label
    Friend WithEvents numNewQuantity As FuelControls.FuelNumber
    Friend WithEvents lblNewQuantity As System.Windows.Forms.Label
    Friend WithEvents grpCurrentValues As System.Windows.Forms.GroupBox
    Friend WithEvents numCurrentTotal As FuelControls.FuelNumber
    Friend WithEvents lblCurrentTotal As System.Windows.Forms.Label
    Friend WithEvents numCurrentCost As FuelControls.FuelNumber
    Friend WithEvents lblCurrentCost As System.Windows.Forms.Label
    Friend WithEvents numCurrentQuantity As FuelControls.FuelNumber
    Friend WithEvents lblCurrentQuantity As System.Windows.Forms.Label
End Class
