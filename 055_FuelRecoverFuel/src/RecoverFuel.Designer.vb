<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecoverFuel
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
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.btnRecoverFluidTickets = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblProgress = New System.Windows.Forms.Label
        Me.pbBar = New System.Windows.Forms.ProgressBar
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.dStartDate = New FuelControls.FuelDate
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(12, 18)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(496, 128)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "lblInstructions"
        '
        'btnRecoverFluidTickets
        '
        Me.btnRecoverFluidTickets.Location = New System.Drawing.Point(535, 18)
        Me.btnRecoverFluidTickets.Name = "btnRecoverFluidTickets"
        Me.btnRecoverFluidTickets.Size = New System.Drawing.Size(135, 26)
        Me.btnRecoverFluidTickets.TabIndex = 5
        Me.btnRecoverFluidTickets.Text = "btnRecoverFluidTickets"
        Me.btnRecoverFluidTickets.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(535, 50)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(135, 26)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(13, 200)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(58, 13)
        Me.lblProgress.TabIndex = 3
        Me.lblProgress.Text = "lblProgress"
        '
        'pbBar
        '
        Me.pbBar.Location = New System.Drawing.Point(16, 216)
        Me.pbBar.Name = "pbBar"
        Me.pbBar.Size = New System.Drawing.Size(655, 18)
        Me.pbBar.TabIndex = 4
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(244, 166)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(62, 13)
        Me.lblStartDate.TabIndex = 1
        Me.lblStartDate.Text = "lblStartDate"
        '
        'dStartDate
        '
        Me.dStartDate.Location = New System.Drawing.Point(313, 163)
        Me.dStartDate.Name = "dStartDate"
        Me.dStartDate.Size = New System.Drawing.Size(75, 20)
        Me.dStartDate.TabIndex = 2
        '
        'RecoverFuel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSalmon
        Me.ClientSize = New System.Drawing.Size(682, 266)
        Me.Controls.Add(Me.dStartDate)
        Me.Controls.Add(Me.lblStartDate)
        Me.Controls.Add(Me.pbBar)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnRecoverFluidTickets)
        Me.Controls.Add(Me.lblInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RecoverFuel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RecoverFluidTickets"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents btnRecoverFluidTickets As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents pbBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents dStartDate As FuelControls.FuelDate
End Class
