<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChangeUnitIDForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.lblOldUnitID = New System.Windows.Forms.Label()
        Me.txtOldUnitID = New FuelControls.FuelTextBox()
        Me.lblNewUnitID = New System.Windows.Forms.Label()
        Me.txtNewUnitID = New FuelControls.FuelTextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(12, 12)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(376, 60)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "lblInstructions"
        '
        'lblOldUnitID
        '
        Me.lblOldUnitID.AutoSize = True
        Me.lblOldUnitID.Location = New System.Drawing.Point(12, 85)
        Me.lblOldUnitID.Name = "lblOldUnitID"
        Me.lblOldUnitID.Size = New System.Drawing.Size(70, 13)
        Me.lblOldUnitID.TabIndex = 1
        Me.lblOldUnitID.Text = "lblOldUnitID"
        '
        'txtOldUnitID
        '
        Me.txtOldUnitID.Enabled = False
        Me.txtOldUnitID.Location = New System.Drawing.Point(123, 82)
        Me.txtOldUnitID.Name = "txtOldUnitID"
        Me.txtOldUnitID.Size = New System.Drawing.Size(120, 20)
        Me.txtOldUnitID.TabIndex = 2
        Me.txtOldUnitID.TabStop = False
        '
        'lblNewUnitID
        '
        Me.lblNewUnitID.AutoSize = True
        Me.lblNewUnitID.Location = New System.Drawing.Point(12, 111)
        Me.lblNewUnitID.Name = "lblNewUnitID"
        Me.lblNewUnitID.Size = New System.Drawing.Size(76, 13)
        Me.lblNewUnitID.TabIndex = 3
        Me.lblNewUnitID.Text = "lblNewUnitID"
        '
        'txtNewUnitID
        '
        Me.txtNewUnitID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNewUnitID.Location = New System.Drawing.Point(123, 108)
        Me.txtNewUnitID.MaxLength = 12
        Me.txtNewUnitID.Name = "txtNewUnitID"
        Me.txtNewUnitID.Size = New System.Drawing.Size(120, 20)
        Me.txtNewUnitID.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(232, 145)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(313, 145)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ChangeUnitIDForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(400, 180)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtNewUnitID)
        Me.Controls.Add(Me.lblNewUnitID)
        Me.Controls.Add(Me.txtOldUnitID)
        Me.Controls.Add(Me.lblOldUnitID)
        Me.Controls.Add(Me.lblInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ChangeUnitIDForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ChangeUnitIDForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lblOldUnitID As System.Windows.Forms.Label
    Friend WithEvents txtOldUnitID As FuelControls.FuelTextBox
    Friend WithEvents lblNewUnitID As System.Windows.Forms.Label
    Friend WithEvents txtNewUnitID As FuelControls.FuelTextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
