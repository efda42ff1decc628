<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LocationReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LocationReport))
        Me.listFirstCode = New FuelListBox.FuelListBox
        Me.lblFirstCode = New System.Windows.Forms.Label
        Me.lblLastCode = New System.Windows.Forms.Label
        Me.listLastCode = New FuelListBox.FuelListBox
        Me.lblActiveOnly = New System.Windows.Forms.Label
        Me.chkActive = New FuelControls.FuelCheckBox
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
        'lblActiveOnly
        '
        resources.ApplyResources(Me.lblActiveOnly, "lblActiveOnly")
        Me.lblActiveOnly.Name = "lblActiveOnly"
        '
        'chkActive
        '
        resources.ApplyResources(Me.chkActive, "chkActive")
        Me.chkActive.Name = "chkActive"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.ValidValue = False
        '
        'LocationReport
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lblActiveOnly)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.listLastCode)
        Me.Controls.Add(Me.lblLastCode)
        Me.Controls.Add(Me.lblFirstCode)
        Me.Controls.Add(Me.listFirstCode)
        Me.Name = "LocationReport"
        Me.TutorialText = resources.GetString("$this.TutorialText")
        Me.Controls.SetChildIndex(Me.listFirstCode, 0)
        Me.Controls.SetChildIndex(Me.lblFirstCode, 0)
        Me.Controls.SetChildIndex(Me.lblLastCode, 0)
        Me.Controls.SetChildIndex(Me.listLastCode, 0)
        Me.Controls.SetChildIndex(Me.chkActive, 0)
        Me.Controls.SetChildIndex(Me.lblActiveOnly, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents listFirstCode As FuelListBox.FuelListBox
    Friend WithEvents lblFirstCode As System.Windows.Forms.Label
    Friend WithEvents lblLastCode As System.Windows.Forms.Label
    Friend WithEvents listLastCode As FuelListBox.FuelListBox
    Friend WithEvents lblActiveOnly As System.Windows.Forms.Label
    Friend WithEvents chkActive As FuelControls.FuelCheckBox
End Class
