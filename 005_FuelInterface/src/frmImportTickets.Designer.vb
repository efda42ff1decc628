<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportTickets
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
        Me.lblImportProgress = New System.Windows.Forms.Label()
        Me.pbImport = New System.Windows.Forms.ProgressBar()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnImportTickets = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblImportProgress
        '
        Me.lblImportProgress.AutoSize = True
        Me.lblImportProgress.Location = New System.Drawing.Point(29, 143)
        Me.lblImportProgress.Name = "lblImportProgress"
        Me.lblImportProgress.Size = New System.Drawing.Size(87, 13)
        Me.lblImportProgress.TabIndex = 9
        Me.lblImportProgress.Text = "lblImportProgress"
        '
        'pbImport
        '
        Me.pbImport.Location = New System.Drawing.Point(32, 159)
        Me.pbImport.Name = "pbImport"
        Me.pbImport.Size = New System.Drawing.Size(631, 15)
        Me.pbImport.TabIndex = 8
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(29, 28)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(492, 97)
        Me.lblInstructions.TabIndex = 5
        Me.lblInstructions.Text = "lblInstructions"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(539, 58)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(124, 24)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnImportTickets
        '
        Me.btnImportTickets.Location = New System.Drawing.Point(539, 28)
        Me.btnImportTickets.Name = "btnImportTickets"
        Me.btnImportTickets.Size = New System.Drawing.Size(124, 24)
        Me.btnImportTickets.TabIndex = 6
        Me.btnImportTickets.TabStop = False
        Me.btnImportTickets.Text = "btnImportTickets"
        Me.btnImportTickets.UseVisualStyleBackColor = True
        '
        'frmImportTickets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSalmon
        Me.ClientSize = New System.Drawing.Size(689, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblImportProgress)
        Me.Controls.Add(Me.pbImport)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnImportTickets)
        Me.Name = "frmImportTickets"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmImportTickets"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblImportProgress As System.Windows.Forms.Label
    Friend WithEvents pbImport As System.Windows.Forms.ProgressBar
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnImportTickets As System.Windows.Forms.Button
End Class
