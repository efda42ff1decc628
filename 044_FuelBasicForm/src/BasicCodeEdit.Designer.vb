<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BasicCodeEdit
    Inherits FuelStdEditCtrl.EditControl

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
        Me.chkActive = New FuelControls.FuelCheckBox()
        Me.txtCode = New FuelControls.FuelTextBox()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.lblActive = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkActive.Location = New System.Drawing.Point(182, 123)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(44, 17)
        Me.chkActive.TabIndex = 4
        Me.chkActive.Text = "Yes"
        Me.chkActive.UseVisualStyleBackColor = True
        Me.chkActive.ValidValue = False
        '
        'txtCode
        '
        Me.txtCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCode.Location = New System.Drawing.Point(182, 95)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(220, 20)
        Me.txtCode.TabIndex = 2
        Me.txtCode.ValidText = ""
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCode.Location = New System.Drawing.Point(88, 98)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(42, 13)
        Me.lblCode.TabIndex = 1
        Me.lblCode.Text = "lblCode"
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblActive.Location = New System.Drawing.Point(88, 124)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(47, 13)
        Me.lblActive.TabIndex = 3
        Me.lblActive.Text = "lblActive"
        '
        'BasicCodeEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.lblActive)
        Me.Name = "BasicCodeEdit"
        Me.Size = New System.Drawing.Size(573, 270)
        Me.Controls.SetChildIndex(Me.lblActive, 0)
        Me.Controls.SetChildIndex(Me.lblCode, 0)
        Me.Controls.SetChildIndex(Me.txtCode, 0)
        Me.Controls.SetChildIndex(Me.chkActive, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkActive As FuelControls.FuelCheckBox
    Friend WithEvents txtCode As FuelControls.FuelTextBox
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents lblActive As System.Windows.Forms.Label
End Class
