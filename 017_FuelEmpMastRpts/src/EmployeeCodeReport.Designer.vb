<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeCodeReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployeeCodeReport))
        Me.listFirstCode = New FuelListBox.FuelListBox
        Me.lblFirstCode = New System.Windows.Forms.Label
        Me.lblLastCode = New System.Windows.Forms.Label
        Me.listLastCode = New FuelListBox.FuelListBox
        Me.lblActive = New System.Windows.Forms.Label
        Me.lblReportLevel = New System.Windows.Forms.Label
        Me.chkActive = New FuelControls.FuelCheckBox
        Me.cmbReportLevel = New FuelControls.FuelComboBox
        Me.cmbSortOrder = New FuelControls.FuelComboBox
        Me.lblSortOrder = New System.Windows.Forms.Label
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
        'lblActive
        '
        resources.ApplyResources(Me.lblActive, "lblActive")
        Me.lblActive.Name = "lblActive"
        '
        'lblReportLevel
        '
        resources.ApplyResources(Me.lblReportLevel, "lblReportLevel")
        Me.lblReportLevel.Name = "lblReportLevel"
        '
        'chkActive
        '
        resources.ApplyResources(Me.chkActive, "chkActive")
        Me.chkActive.Name = "chkActive"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.ValidValue = False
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
        'EmployeeCodeReport
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.cmbSortOrder)
        Me.Controls.Add(Me.lblSortOrder)
        Me.Controls.Add(Me.cmbReportLevel)
        Me.Controls.Add(Me.lblReportLevel)
        Me.Controls.Add(Me.lblActive)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.listLastCode)
        Me.Controls.Add(Me.lblLastCode)
        Me.Controls.Add(Me.lblFirstCode)
        Me.Controls.Add(Me.listFirstCode)
        Me.Name = "EmployeeCodeReport"
        Me.TutorialText = resources.GetString("$this.TutorialText")
        Me.Controls.SetChildIndex(Me.listFirstCode, 0)
        Me.Controls.SetChildIndex(Me.lblFirstCode, 0)
        Me.Controls.SetChildIndex(Me.lblLastCode, 0)
        Me.Controls.SetChildIndex(Me.listLastCode, 0)
        Me.Controls.SetChildIndex(Me.chkActive, 0)
        Me.Controls.SetChildIndex(Me.lblActive, 0)
        Me.Controls.SetChildIndex(Me.lblReportLevel, 0)
        Me.Controls.SetChildIndex(Me.cmbReportLevel, 0)
        Me.Controls.SetChildIndex(Me.lblSortOrder, 0)
        Me.Controls.SetChildIndex(Me.cmbSortOrder, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listFirstCode As FuelListBox.FuelListBox
    Friend WithEvents lblFirstCode As System.Windows.Forms.Label
    Friend WithEvents lblLastCode As System.Windows.Forms.Label
    Friend WithEvents listLastCode As FuelListBox.FuelListBox
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents chkActive As FuelControls.FuelCheckBox
    Friend WithEvents lblReportLevel As System.Windows.Forms.Label
    Friend WithEvents cmbReportLevel As FuelControls.FuelComboBox
    Friend WithEvents cmbSortOrder As FuelControls.FuelComboBox
    Friend WithEvents lblSortOrder As System.Windows.Forms.Label
End Class
