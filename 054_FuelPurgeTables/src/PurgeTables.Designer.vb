<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurgeTables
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurgeTables))
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.lblPurgeDate = New System.Windows.Forms.Label
        Me.btnPurgeTable = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.dPurgeDate = New FuelControls.FuelDate
        Me.SuspendLayout()
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(12, 19)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(473, 121)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "lblInstructions"
        '
        'lblPurgeDate
        '
        Me.lblPurgeDate.AutoSize = True
        Me.lblPurgeDate.Location = New System.Drawing.Point(81, 174)
        Me.lblPurgeDate.Name = "lblPurgeDate"
        Me.lblPurgeDate.Size = New System.Drawing.Size(68, 13)
        Me.lblPurgeDate.TabIndex = 3
        Me.lblPurgeDate.Text = "lblPurgeDate"
        '
        'btnPurgeTable
        '
        Me.btnPurgeTable.Location = New System.Drawing.Point(161, 216)
        Me.btnPurgeTable.Name = "btnPurgeTable"
        Me.btnPurgeTable.Size = New System.Drawing.Size(186, 23)
        Me.btnPurgeTable.TabIndex = 5
        Me.btnPurgeTable.Text = "btnPurgeTable"
        Me.btnPurgeTable.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(161, 245)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(186, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.TabStop = False
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'dPurgeDate
        '
        Me.dPurgeDate.Location = New System.Drawing.Point(161, 171)
        Me.dPurgeDate.Name = "dPurgeDate"
        Me.dPurgeDate.Size = New System.Drawing.Size(75, 20)
        Me.dPurgeDate.TabIndex = 4
        '
        'PurgeTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSalmon
        Me.ClientSize = New System.Drawing.Size(504, 300)
        Me.Controls.Add(Me.dPurgeDate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPurgeTable)
        Me.Controls.Add(Me.lblPurgeDate)
        Me.Controls.Add(Me.lblInstructions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PurgeTables"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PurgeTables"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents lblPurgeDate As System.Windows.Forms.Label
    Friend WithEvents btnPurgeTable As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dPurgeDate As FuelControls.FuelDate
End Class
