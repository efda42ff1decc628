<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeleteCodes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeleteCodes))
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.lblSelectTable = New System.Windows.Forms.Label()
        Me.cmbSelectTable = New FuelControls.FuelComboBox()
        Me.lblCodeToKeep = New System.Windows.Forms.Label()
        Me.listCodeToKeep = New FuelListBox.FuelListBox()
        Me.lblCodeToDelete = New System.Windows.Forms.Label()
        Me.listCodeToDelete = New FuelListBox.FuelListBox()
        Me.btnDeleteCode = New System.Windows.Forms.Button()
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
        'lblSelectTable
        '
        Me.lblSelectTable.AutoSize = True
        Me.lblSelectTable.Location = New System.Drawing.Point(57, 210)
        Me.lblSelectTable.Name = "lblSelectTable"
        Me.lblSelectTable.Size = New System.Drawing.Size(74, 13)
        Me.lblSelectTable.TabIndex = 1
        Me.lblSelectTable.Text = "lblSelectTable"
        '
        'cmbSelectTable
        '
        Me.cmbSelectTable.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSelectTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSelectTable.FormattingEnabled = True
        Me.cmbSelectTable.Location = New System.Drawing.Point(164, 207)
        Me.cmbSelectTable.Name = "cmbSelectTable"
        Me.cmbSelectTable.Size = New System.Drawing.Size(260, 21)
        Me.cmbSelectTable.TabIndex = 2
        Me.cmbSelectTable.ValidText = ""
        '
        'lblCodeToKeep
        '
        Me.lblCodeToKeep.AutoSize = True
        Me.lblCodeToKeep.Location = New System.Drawing.Point(57, 239)
        Me.lblCodeToKeep.Name = "lblCodeToKeep"
        Me.lblCodeToKeep.Size = New System.Drawing.Size(80, 13)
        Me.lblCodeToKeep.TabIndex = 3
        Me.lblCodeToKeep.Text = "lblCodeToKeep"
        '
        'listCodeToKeep
        '
        Me.listCodeToKeep.BackColor = System.Drawing.Color.LightSalmon
        Me.listCodeToKeep.DepartmentID = 0
        Me.listCodeToKeep.Location = New System.Drawing.Point(164, 234)
        Me.listCodeToKeep.LocationID = 0
        Me.listCodeToKeep.Name = "listCodeToKeep"
        Me.listCodeToKeep.PrimaryKey = 0
        Me.listCodeToKeep.ShowShortCut = True
        Me.listCodeToKeep.Size = New System.Drawing.Size(260, 21)
        Me.listCodeToKeep.TabIndex = 4
        Me.listCodeToKeep.ValidText = ""
        '
        'lblCodeToDelete
        '
        Me.lblCodeToDelete.AutoSize = True
        Me.lblCodeToDelete.Location = New System.Drawing.Point(57, 266)
        Me.lblCodeToDelete.Name = "lblCodeToDelete"
        Me.lblCodeToDelete.Size = New System.Drawing.Size(86, 13)
        Me.lblCodeToDelete.TabIndex = 5
        Me.lblCodeToDelete.Text = "lblCodeToDelete"
        '
        'listCodeToDelete
        '
        Me.listCodeToDelete.BackColor = System.Drawing.Color.LightSalmon
        Me.listCodeToDelete.DepartmentID = 0
        Me.listCodeToDelete.Location = New System.Drawing.Point(164, 261)
        Me.listCodeToDelete.LocationID = 0
        Me.listCodeToDelete.Name = "listCodeToDelete"
        Me.listCodeToDelete.PrimaryKey = 0
        Me.listCodeToDelete.ShowShortCut = True
        Me.listCodeToDelete.Size = New System.Drawing.Size(260, 21)
        Me.listCodeToDelete.TabIndex = 6
        Me.listCodeToDelete.ValidText = ""
        '
        'btnDeleteCode
        '
        Me.btnDeleteCode.Location = New System.Drawing.Point(171, 310)
        Me.btnDeleteCode.Name = "btnDeleteCode"
        Me.btnDeleteCode.Size = New System.Drawing.Size(186, 23)
        Me.btnDeleteCode.TabIndex = 7
        Me.btnDeleteCode.Text = "btnDeleteCode"
        Me.btnDeleteCode.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(171, 339)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(186, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DeleteCodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSalmon
        Me.ClientSize = New System.Drawing.Size(529, 407)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDeleteCode)
        Me.Controls.Add(Me.listCodeToDelete)
        Me.Controls.Add(Me.lblCodeToDelete)
        Me.Controls.Add(Me.listCodeToKeep)
        Me.Controls.Add(Me.lblCodeToKeep)
        Me.Controls.Add(Me.cmbSelectTable)
        Me.Controls.Add(Me.lblSelectTable)
        Me.Controls.Add(Me.lblInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeleteCodes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DeleteCodes"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lblSelectTable As System.Windows.Forms.Label
    Friend WithEvents cmbSelectTable As FuelControls.FuelComboBox
    Friend WithEvents lblCodeToKeep As System.Windows.Forms.Label
    Friend WithEvents listCodeToKeep As FuelListBox.FuelListBox
    Friend WithEvents lblCodeToDelete As System.Windows.Forms.Label
    Friend WithEvents listCodeToDelete As FuelListBox.FuelListBox
    Friend WithEvents btnDeleteCode As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
