<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RemindersForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RemindersForm))
        Me.panelSummary = New System.Windows.Forms.Panel
        Me.tableSummary = New System.Windows.Forms.TableLayoutPanel
        Me.linkVehicleLicense = New System.Windows.Forms.LinkLabel
        Me.linkEmployeeLicense = New System.Windows.Forms.LinkLabel
        Me.lblMaintenanceSummary = New System.Windows.Forms.Label
        Me.lblMaintenanceDetail = New System.Windows.Forms.Label
        Me.lblEmployeeLicenseSummary = New System.Windows.Forms.Label
        Me.lblEmployeeLicenseDetail = New System.Windows.Forms.Label
        Me.lblVehicleLicenseSummary = New System.Windows.Forms.Label
        Me.lblVehicleLicenseDetail = New System.Windows.Forms.Label
        Me.linkMaintenance = New System.Windows.Forms.LinkLabel
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.panelDetail = New System.Windows.Forms.Panel
        Me.ctrlMaintenanceTasks = New FuelBackupCtrl.MaintenanceCtrl
        Me.ctrlVehicleLicenses = New FuelUnitLicenseCtrl.UnitLicenseCtrl
        Me.ctrlEmployeeLicenses = New FuelEmployeeCtrl.EmployeeLicenseCtrl
        Me.panelSummary.SuspendLayout()
        Me.tableSummary.SuspendLayout()
        Me.panelDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelSummary
        '
        Me.panelSummary.BackColor = System.Drawing.SystemColors.Info
        Me.panelSummary.Controls.Add(Me.tableSummary)
        Me.panelSummary.Controls.Add(Me.lblInstructions)
        resources.ApplyResources(Me.panelSummary, "panelSummary")
        Me.panelSummary.Name = "panelSummary"
        '
        'tableSummary
        '
        resources.ApplyResources(Me.tableSummary, "tableSummary")
        ' The three column styles Load sizes (Mono cannot apply a LayoutSettings resource).
        Me.tableSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableSummary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tableSummary.BackColor = System.Drawing.SystemColors.Info
        Me.tableSummary.Controls.Add(Me.linkVehicleLicense, 2, 3)
        Me.tableSummary.Controls.Add(Me.linkEmployeeLicense, 2, 2)
        Me.tableSummary.Controls.Add(Me.lblMaintenanceSummary, 0, 0)
        Me.tableSummary.Controls.Add(Me.lblMaintenanceDetail, 1, 0)
        Me.tableSummary.Controls.Add(Me.lblEmployeeLicenseSummary, 0, 2)
        Me.tableSummary.Controls.Add(Me.lblEmployeeLicenseDetail, 1, 2)
        Me.tableSummary.Controls.Add(Me.lblVehicleLicenseSummary, 0, 3)
        Me.tableSummary.Controls.Add(Me.lblVehicleLicenseDetail, 1, 3)
        Me.tableSummary.Controls.Add(Me.linkMaintenance, 2, 0)
        Me.tableSummary.Name = "tableSummary"
        '
        'linkVehicleLicense
        '
        resources.ApplyResources(Me.linkVehicleLicense, "linkVehicleLicense")
        Me.linkVehicleLicense.Name = "linkVehicleLicense"
        Me.linkVehicleLicense.TabStop = True
        '
        'linkEmployeeLicense
        '
        resources.ApplyResources(Me.linkEmployeeLicense, "linkEmployeeLicense")
        Me.linkEmployeeLicense.Name = "linkEmployeeLicense"
        Me.linkEmployeeLicense.TabStop = True
        '
        'lblMaintenanceSummary
        '
        resources.ApplyResources(Me.lblMaintenanceSummary, "lblMaintenanceSummary")
        Me.lblMaintenanceSummary.Name = "lblMaintenanceSummary"
        '
        'lblMaintenanceDetail
        '
        resources.ApplyResources(Me.lblMaintenanceDetail, "lblMaintenanceDetail")
        Me.lblMaintenanceDetail.Name = "lblMaintenanceDetail"
        '
        'lblEmployeeLicenseSummary
        '
        resources.ApplyResources(Me.lblEmployeeLicenseSummary, "lblEmployeeLicenseSummary")
        Me.lblEmployeeLicenseSummary.Name = "lblEmployeeLicenseSummary"
        '
        'lblEmployeeLicenseDetail
        '
        resources.ApplyResources(Me.lblEmployeeLicenseDetail, "lblEmployeeLicenseDetail")
        Me.lblEmployeeLicenseDetail.Name = "lblEmployeeLicenseDetail"
        '
        'lblVehicleLicenseSummary
        '
        resources.ApplyResources(Me.lblVehicleLicenseSummary, "lblVehicleLicenseSummary")
        Me.lblVehicleLicenseSummary.Name = "lblVehicleLicenseSummary"
        '
        'lblVehicleLicenseDetail
        '
        resources.ApplyResources(Me.lblVehicleLicenseDetail, "lblVehicleLicenseDetail")
        Me.lblVehicleLicenseDetail.Name = "lblVehicleLicenseDetail"
        '
        'linkMaintenance
        '
        resources.ApplyResources(Me.linkMaintenance, "linkMaintenance")
        Me.linkMaintenance.Name = "linkMaintenance"
        Me.linkMaintenance.TabStop = True
        '
        'lblInstructions
        '
        resources.ApplyResources(Me.lblInstructions, "lblInstructions")
        Me.lblInstructions.Name = "lblInstructions"
        '
        'panelDetail
        '
        Me.panelDetail.Controls.Add(Me.ctrlMaintenanceTasks)
        Me.panelDetail.Controls.Add(Me.ctrlVehicleLicenses)
        Me.panelDetail.Controls.Add(Me.ctrlEmployeeLicenses)
        resources.ApplyResources(Me.panelDetail, "panelDetail")
        Me.panelDetail.Name = "panelDetail"
        '
        'ctrlMaintenanceTasks
        '
        Me.ctrlMaintenanceTasks.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ctrlMaintenanceTasks.ConnectionClass = Nothing
        Me.ctrlMaintenanceTasks.Count = 0
        Me.ctrlMaintenanceTasks.DetailMessage = ""
        resources.ApplyResources(Me.ctrlMaintenanceTasks, "ctrlMaintenanceTasks")
        Me.ctrlMaintenanceTasks.Name = "ctrlMaintenanceTasks"
        Me.ctrlMaintenanceTasks.RequiresAction = False
        '
        'ctrlVehicleLicenses
        '
        Me.ctrlVehicleLicenses.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ctrlVehicleLicenses.ConnectionClass = Nothing
        Me.ctrlVehicleLicenses.Count = 0
        Me.ctrlVehicleLicenses.DetailMessage = ""
        resources.ApplyResources(Me.ctrlVehicleLicenses, "ctrlVehicleLicenses")
        Me.ctrlVehicleLicenses.Name = "ctrlVehicleLicenses"
        Me.ctrlVehicleLicenses.RequiresAction = False
        '
        'ctrlEmployeeLicenses
        '
        Me.ctrlEmployeeLicenses.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ctrlEmployeeLicenses.ConnectionClass = Nothing
        Me.ctrlEmployeeLicenses.Count = 0
        Me.ctrlEmployeeLicenses.Cursor = System.Windows.Forms.Cursors.Default
        Me.ctrlEmployeeLicenses.DetailMessage = ""
        resources.ApplyResources(Me.ctrlEmployeeLicenses, "ctrlEmployeeLicenses")
        Me.ctrlEmployeeLicenses.Name = "ctrlEmployeeLicenses"
        Me.ctrlEmployeeLicenses.RequiresAction = False
        '
        'RemindersForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.Controls.Add(Me.panelDetail)
        Me.Controls.Add(Me.panelSummary)
        Me.Name = "RemindersForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.panelSummary.ResumeLayout(False)
        Me.panelSummary.PerformLayout()
        Me.tableSummary.ResumeLayout(False)
        Me.panelDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelSummary As System.Windows.Forms.Panel
    Friend WithEvents tableSummary As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMaintenanceSummary As System.Windows.Forms.Label
    Friend WithEvents lblMaintenanceDetail As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeLicenseSummary As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeLicenseDetail As System.Windows.Forms.Label
    Friend WithEvents lblVehicleLicenseSummary As System.Windows.Forms.Label
    Friend WithEvents lblVehicleLicenseDetail As System.Windows.Forms.Label
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents panelDetail As System.Windows.Forms.Panel
    Friend WithEvents linkVehicleLicense As System.Windows.Forms.LinkLabel
    Friend WithEvents linkEmployeeLicense As System.Windows.Forms.LinkLabel
    Friend WithEvents linkMaintenance As System.Windows.Forms.LinkLabel
    Friend WithEvents ctrlVehicleLicenses As FuelUnitLicenseCtrl.UnitLicenseCtrl
    Friend WithEvents ctrlEmployeeLicenses As FuelEmployeeCtrl.EmployeeLicenseCtrl
    Friend WithEvents ctrlMaintenanceTasks As FuelBackupCtrl.MaintenanceCtrl

End Class
