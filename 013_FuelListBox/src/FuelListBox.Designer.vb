<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FuelListBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FuelListBox))
        Me.txtDisplayText = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnShowBrowse = New System.Windows.Forms.ToolStripButton()
        Me.sepButton = New System.Windows.Forms.ToolStripSeparator()
        Me.btnDisplayTable = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDisplayText
        '
        Me.txtDisplayText.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtDisplayText.Location = New System.Drawing.Point(0, 0)
        Me.txtDisplayText.Name = "txtDisplayText"
        Me.txtDisplayText.Size = New System.Drawing.Size(84, 20)
        Me.txtDisplayText.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnShowBrowse, Me.sepButton, Me.btnDisplayTable})
        Me.ToolStrip1.Location = New System.Drawing.Point(165, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(55, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnShowBrowse
        '
        Me.btnShowBrowse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnShowBrowse.Image = CType(resources.GetObject("btnShowBrowse.Image"), System.Drawing.Image)
        Me.btnShowBrowse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnShowBrowse.Name = "btnShowBrowse"
        Me.btnShowBrowse.Size = New System.Drawing.Size(23, 22)
        Me.btnShowBrowse.Text = "ToolStripButton1"
        '
        'sepButton
        '
        Me.sepButton.Name = "sepButton"
        Me.sepButton.Size = New System.Drawing.Size(6, 25)
        '
        'btnDisplayTable
        '
        Me.btnDisplayTable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDisplayTable.Image = CType(resources.GetObject("btnDisplayTable.Image"), System.Drawing.Image)
        Me.btnDisplayTable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDisplayTable.Name = "btnDisplayTable"
        Me.btnDisplayTable.Size = New System.Drawing.Size(23, 22)
        Me.btnDisplayTable.Text = "ToolStripButton2"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'FuelListBox
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtDisplayText)
        Me.Name = "FuelListBox"
        Me.Size = New System.Drawing.Size(357, 36)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDisplayText As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnShowBrowse As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepButton As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDisplayTable As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

End Class
