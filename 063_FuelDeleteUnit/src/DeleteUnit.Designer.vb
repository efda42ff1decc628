<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeleteUnit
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
        Me.lblSelectUnit = New System.Windows.Forms.Label()
        Me.listUnitID = New FuelListBox.FuelListBox()
        Me.btnDeleteUnit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(12, 19)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(505, 154)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "lblInstructions"
        '
        'lblSelectUnit
        '
        Me.lblSelectUnit.AutoSize = True
        Me.lblSelectUnit.Location = New System.Drawing.Point(57, 210)
        Me.lblSelectUnit.Name = "lblSelectUnit"
        Me.lblSelectUnit.Size = New System.Drawing.Size(80, 13)
        Me.lblSelectUnit.TabIndex = 1
        Me.lblSelectUnit.Text = "lblSelectUnit"
        '
        'listUnitID
        '
        Me.listUnitID.BackColor = System.Drawing.Color.LightSalmon
        Me.listUnitID.DepartmentID = 0
        Me.listUnitID.Location = New System.Drawing.Point(164, 205)
        Me.listUnitID.LocationID = 0
        Me.listUnitID.Name = "listUnitID"
        Me.listUnitID.PrimaryKey = 0
        Me.listUnitID.ShowShortCut = True
        Me.listUnitID.Size = New System.Drawing.Size(260, 21)
        Me.listUnitID.TabIndex = 2
        Me.listUnitID.ValidText = ""
        '
        'btnDeleteUnit
        '
        Me.btnDeleteUnit.Location = New System.Drawing.Point(171, 254)
        Me.btnDeleteUnit.Name = "btnDeleteUnit"
        Me.btnDeleteUnit.Size = New System.Drawing.Size(186, 23)
        Me.btnDeleteUnit.TabIndex = 3
        Me.btnDeleteUnit.Text = "btnDeleteUnit"
        Me.btnDeleteUnit.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(171, 283)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(186, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DeleteUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSalmon
        Me.ClientSize = New System.Drawing.Size(529, 330)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDeleteUnit)
        Me.Controls.Add(Me.listUnitID)
        Me.Controls.Add(Me.lblSelectUnit)
        Me.Controls.Add(Me.lblInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeleteUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DeleteUnit"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lblSelectUnit As System.Windows.Forms.Label
    Friend WithEvents listUnitID As FuelListBox.FuelListBox
    Friend WithEvents btnDeleteUnit As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
