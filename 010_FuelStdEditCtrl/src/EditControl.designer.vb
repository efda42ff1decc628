<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditControl))
        Me.toolEdit = New System.Windows.Forms.ToolStrip
        Me.btnSaveNew = New System.Windows.Forms.ToolStripButton
        Me.btnSave = New System.Windows.Forms.ToolStripButton
        Me.btnUndo = New System.Windows.Forms.ToolStripButton
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.mnuCommands = New System.Windows.Forms.ToolStripDropDownButton
        Me.mnuSaveNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.toolEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolEdit
        '
        Me.toolEdit.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.toolEdit.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSaveNew, Me.btnSave, Me.btnUndo, Me.btnHelp, Me.mnuCommands})
        resources.ApplyResources(Me.toolEdit, "toolEdit")
        Me.toolEdit.Name = "toolEdit"
        '
        'btnSaveNew
        '
        resources.ApplyResources(Me.btnSaveNew, "btnSaveNew")
        Me.btnSaveNew.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.btnSaveNew.Name = "btnSaveNew"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        '
        'btnUndo
        '
        resources.ApplyResources(Me.btnUndo, "btnUndo")
        Me.btnUndo.Name = "btnUndo"
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        '
        'mnuCommands
        '
        Me.mnuCommands.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuCommands.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaveNew, Me.mnuSave, Me.mnuUndo})
        resources.ApplyResources(Me.mnuCommands, "mnuCommands")
        Me.mnuCommands.Name = "mnuCommands"
        '
        'mnuSaveNew
        '
        Me.mnuSaveNew.Name = "mnuSaveNew"
        resources.ApplyResources(Me.mnuSaveNew, "mnuSaveNew")
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        resources.ApplyResources(Me.mnuSave, "mnuSave")
        '
        'mnuUndo
        '
        Me.mnuUndo.Name = "mnuUndo"
        resources.ApplyResources(Me.mnuUndo, "mnuUndo")
        '
        'EditControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.toolEdit)
        Me.Name = "EditControl"
        Me.toolEdit.ResumeLayout(False)
        Me.toolEdit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents toolEdit As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSaveNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuCommands As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuSaveNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.ToolStripMenuItem

End Class
