<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FluidTaxReports
    Inherits FuelStdReport.StandardReport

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FluidTaxReports))
        Me.listFirstCode = New FuelListBox.FuelListBox
        Me.lblFirstCode = New System.Windows.Forms.Label
        Me.lblLastCode = New System.Windows.Forms.Label
        Me.listLastCode = New FuelListBox.FuelListBox
        Me.cmbSortOrder = New FuelControls.FuelComboBox
        Me.lblSortOrder = New System.Windows.Forms.Label
        Me.dBeginDate = New FuelControls.FuelDate
        Me.dEndDate = New FuelControls.FuelDate
        Me.lblBeginDate = New System.Windows.Forms.Label
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.cmbReportLevel = New FuelControls.FuelComboBox
        Me.lblReportLevel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'listFirstCode
        '
        Me.listFirstCode.BackColor = System.Drawing.SystemColors.Control
        Me.listFirstCode.DepartmentID = 0
        resources.ApplyResources(Me.listFirstCode, "listFirstCode")
        Me.listFirstCode.LocationID = 0
        Me.listFirstCode.Name = "listFirstCode"
        Me.listFirstCode.PrimaryKey = 0
        Me.listFirstCode.ValidText = "UNKNOWN"
        '
        'lblFirstCode
        '
        resources.ApplyResources(Me.lblFirstCode, "lblFirstCode")
        Me.lblFirstCode.Name = "lblFirstCode"
        '
        'lblLastCode
        '
        resources.ApplyResources(Me.lblLastCode, "lblLastCode")
        Me.lblLastCode.Name = "lblLastCode"
        '
        'listLastCode
        '
        Me.listLastCode.BackColor = System.Drawing.SystemColors.Control
        Me.listLastCode.DepartmentID = 0
        resources.ApplyResources(Me.listLastCode, "listLastCode")
        Me.listLastCode.LocationID = 0
        Me.listLastCode.Name = "listLastCode"
        Me.listLastCode.PrimaryKey = 0
        Me.listLastCode.ValidText = "UNKNOWN"
        '
        'cmbSortOrder
        '
        Me.cmbSortOrder.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSortOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortOrder.FormattingEnabled = True
        resources.ApplyResources(Me.cmbSortOrder, "cmbSortOrder")
        Me.cmbSortOrder.Name = "cmbSortOrder"
        Me.cmbSortOrder.ValidText = ""
        '
        'lblSortOrder
        '
        resources.ApplyResources(Me.lblSortOrder, "lblSortOrder")
        Me.lblSortOrder.Name = "lblSortOrder"
        '
        'dBeginDate
        '
        resources.ApplyResources(Me.dBeginDate, "dBeginDate")
        Me.dBeginDate.Name = "dBeginDate"
        '
        'dEndDate
        '
        resources.ApplyResources(Me.dEndDate, "dEndDate")
        Me.dEndDate.Name = "dEndDate"
        '
        'lblBeginDate
        '
        resources.ApplyResources(Me.lblBeginDate, "lblBeginDate")
        Me.lblBeginDate.Name = "lblBeginDate"
        '
        'lblEndDate
        '
        resources.ApplyResources(Me.lblEndDate, "lblEndDate")
        Me.lblEndDate.Name = "lblEndDate"
        '
        'cmbReportLevel
        '
        Me.cmbReportLevel.BackColor = System.Drawing.SystemColors.Window
        Me.cmbReportLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReportLevel.FormattingEnabled = True
        resources.ApplyResources(Me.cmbReportLevel, "cmbReportLevel")
        Me.cmbReportLevel.Name = "cmbReportLevel"
        Me.cmbReportLevel.ValidText = ""
        '
        'lblReportLevel
        '
        resources.ApplyResources(Me.lblReportLevel, "lblReportLevel")
        Me.lblReportLevel.Name = "lblReportLevel"
        '
        'FluidTaxReports
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbReportLevel)
        Me.Controls.Add(Me.lblReportLevel)
        Me.Controls.Add(Me.lblEndDate)
        Me.Controls.Add(Me.lblBeginDate)
        Me.Controls.Add(Me.dEndDate)
        Me.Controls.Add(Me.dBeginDate)
        Me.Controls.Add(Me.cmbSortOrder)
        Me.Controls.Add(Me.lblSortOrder)
        Me.Controls.Add(Me.listLastCode)
        Me.Controls.Add(Me.lblLastCode)
        Me.Controls.Add(Me.lblFirstCode)
        Me.Controls.Add(Me.listFirstCode)
        Me.Name = "FluidTaxReports"
        Me.TutorialText = "Reports" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW( _
            13) & Global.Microsoft.VisualBasic.ChrW(10) & "Select the Type Report, Sort Order and any Filters you desire.  Click on" & _
            " the Preview button to see the report.  From the Preview window, you can send th" & _
            "e report to the printer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Controls.SetChildIndex(Me.listFirstCode, 0)
        Me.Controls.SetChildIndex(Me.lblFirstCode, 0)
        Me.Controls.SetChildIndex(Me.lblLastCode, 0)
        Me.Controls.SetChildIndex(Me.listLastCode, 0)
        Me.Controls.SetChildIndex(Me.lblSortOrder, 0)
        Me.Controls.SetChildIndex(Me.cmbSortOrder, 0)
        Me.Controls.SetChildIndex(Me.dBeginDate, 0)
        Me.Controls.SetChildIndex(Me.dEndDate, 0)
        Me.Controls.SetChildIndex(Me.lblBeginDate, 0)
        Me.Controls.SetChildIndex(Me.lblEndDate, 0)
        Me.Controls.SetChildIndex(Me.lblReportLevel, 0)
        Me.Controls.SetChildIndex(Me.cmbReportLevel, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listFirstCode As FuelListBox.FuelListBox
    Friend WithEvents lblFirstCode As System.Windows.Forms.Label
    Friend WithEvents lblLastCode As System.Windows.Forms.Label
    Friend WithEvents listLastCode As FuelListBox.FuelListBox
    Friend WithEvents cmbSortOrder As FuelControls.FuelComboBox
    Friend WithEvents lblSortOrder As System.Windows.Forms.Label
    Friend WithEvents dBeginDate As FuelControls.FuelDate
    Friend WithEvents dEndDate As FuelControls.FuelDate
    Friend WithEvents lblBeginDate As System.Windows.Forms.Label
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents cmbReportLevel As FuelControls.FuelComboBox
    Friend WithEvents lblReportLevel As System.Windows.Forms.Label
End Class
