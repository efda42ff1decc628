<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PostFluidTickets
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
        Me.btnPostTickets = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.pbPost = New System.Windows.Forms.ProgressBar
        Me.lblPostProgress = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnPostTickets
        '
        Me.btnPostTickets.Location = New System.Drawing.Point(542, 13)
        Me.btnPostTickets.Name = "btnPostTickets"
        Me.btnPostTickets.Size = New System.Drawing.Size(124, 24)
        Me.btnPostTickets.TabIndex = 3
        Me.btnPostTickets.TabStop = False
        Me.btnPostTickets.Text = "btnPostTickets"
        Me.btnPostTickets.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(542, 43)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(124, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(32, 13)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(492, 97)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "lblInstructions"
        '
        'pbPost
        '
        Me.pbPost.Location = New System.Drawing.Point(35, 144)
        Me.pbPost.Name = "pbPost"
        Me.pbPost.Size = New System.Drawing.Size(631, 15)
        Me.pbPost.TabIndex = 2
        '
        'lblPostProgress
        '
        Me.lblPostProgress.AutoSize = True
        Me.lblPostProgress.Location = New System.Drawing.Point(32, 128)
        Me.lblPostProgress.Name = "lblPostProgress"
        Me.lblPostProgress.Size = New System.Drawing.Size(79, 13)
        Me.lblPostProgress.TabIndex = 1
        Me.lblPostProgress.Text = "lblPostProgress"
        '
        'PostFluidTickets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSalmon
        Me.ClientSize = New System.Drawing.Size(694, 181)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblPostProgress)
        Me.Controls.Add(Me.pbPost)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPostTickets)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "PostFluidTickets"
        Me.ShowInTaskbar = False
        Me.Text = "PostFluidTickets"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPostTickets As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents pbPost As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPostProgress As System.Windows.Forms.Label
End Class
