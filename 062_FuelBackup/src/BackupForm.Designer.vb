<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupForm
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
        Me.ctrlMaintenanceTasks = New FuelBackupCtrl.MaintenanceCtrl()
        Me.SuspendLayout()
        '
        'ctrlMaintenanceTasks
        '
        Me.ctrlMaintenanceTasks.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ctrlMaintenanceTasks.ConnectionClass = Nothing
        Me.ctrlMaintenanceTasks.Count = 0
        Me.ctrlMaintenanceTasks.DetailMessage = ""
        Me.ctrlMaintenanceTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctrlMaintenanceTasks.Location = New System.Drawing.Point(0, 0)
        Me.ctrlMaintenanceTasks.Name = "ctrlMaintenanceTasks"
        Me.ctrlMaintenanceTasks.RequiresAction = False
        Me.ctrlMaintenanceTasks.Size = New System.Drawing.Size(636, 284)
        Me.ctrlMaintenanceTasks.TabIndex = 0
        '
        'BackupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(636, 284)
        Me.Controls.Add(Me.ctrlMaintenanceTasks)
        Me.Name = "BackupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "BackupForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrlMaintenanceTasks As FuelBackupCtrl.MaintenanceCtrl

End Class
