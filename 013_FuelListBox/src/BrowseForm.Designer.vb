<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrowseForm
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrowseForm))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblRecordStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.lblCriteria = New System.Windows.Forms.ToolStripLabel
        Me.txtCriteria = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.lblSortOrder = New System.Windows.Forms.ToolStripLabel
        Me.cmbSortOrder = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.lblFilter = New System.Windows.Forms.ToolStripLabel
        Me.cmbFilter = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.lblTypeSearch = New System.Windows.Forms.ToolStripLabel
        Me.cmbTypeSearch = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.lblMaxRecords = New System.Windows.Forms.ToolStripLabel
        Me.MaxRecordsToolStripTextBox = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.panelSearch = New System.Windows.Forms.Panel
        Me.panelSearchControls = New System.Windows.Forms.Panel
        Me.toolBarMove = New System.Windows.Forms.ToolStrip
        Me.btnFirst = New System.Windows.Forms.ToolStripButton
        Me.sepFirst = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrevious = New System.Windows.Forms.ToolStripButton
        Me.sepNext = New System.Windows.Forms.ToolStripSeparator
        Me.btnNext = New System.Windows.Forms.ToolStripButton
        Me.sepLast = New System.Windows.Forms.ToolStripSeparator
        Me.btnLast = New System.Windows.Forms.ToolStripButton
        Me.panelGrid = New System.Windows.Forms.Panel
        Me.dgView = New System.Windows.Forms.DataGridView
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.panelSearch.SuspendLayout()
        Me.panelSearchControls.SuspendLayout()
        Me.toolBarMove.SuspendLayout()
        Me.panelGrid.SuspendLayout()
        CType(Me.dgView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRecordStatusLabel})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'lblRecordStatusLabel
        '
        Me.lblRecordStatusLabel.Name = "lblRecordStatusLabel"
        resources.ApplyResources(Me.lblRecordStatusLabel, "lblRecordStatusLabel")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCriteria, Me.txtCriteria, Me.ToolStripSeparator15, Me.lblSortOrder, Me.cmbSortOrder, Me.ToolStripSeparator1, Me.lblFilter, Me.cmbFilter, Me.ToolStripSeparator2, Me.lblTypeSearch, Me.cmbTypeSearch, Me.ToolStripSeparator7, Me.lblMaxRecords, Me.MaxRecordsToolStripTextBox, Me.ToolStripSeparator3, Me.HelpToolStripButton, Me.ToolStripSeparator16})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'lblCriteria
        '
        Me.lblCriteria.Name = "lblCriteria"
        resources.ApplyResources(Me.lblCriteria, "lblCriteria")
        '
        'txtCriteria
        '
        Me.txtCriteria.AutoToolTip = True
        Me.txtCriteria.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCriteria.Name = "txtCriteria"
        resources.ApplyResources(Me.txtCriteria, "txtCriteria")
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        '
        'lblSortOrder
        '
        Me.lblSortOrder.Name = "lblSortOrder"
        resources.ApplyResources(Me.lblSortOrder, "lblSortOrder")
        '
        'cmbSortOrder
        '
        Me.cmbSortOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSortOrder.Name = "cmbSortOrder"
        resources.ApplyResources(Me.cmbSortOrder, "cmbSortOrder")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'lblFilter
        '
        Me.lblFilter.Name = "lblFilter"
        resources.ApplyResources(Me.lblFilter, "lblFilter")
        '
        'cmbFilter
        '
        Me.cmbFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter.Name = "cmbFilter"
        resources.ApplyResources(Me.cmbFilter, "cmbFilter")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'lblTypeSearch
        '
        Me.lblTypeSearch.Name = "lblTypeSearch"
        resources.ApplyResources(Me.lblTypeSearch, "lblTypeSearch")
        '
        'cmbTypeSearch
        '
        Me.cmbTypeSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTypeSearch.Name = "cmbTypeSearch"
        resources.ApplyResources(Me.cmbTypeSearch, "cmbTypeSearch")
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'lblMaxRecords
        '
        Me.lblMaxRecords.Name = "lblMaxRecords"
        resources.ApplyResources(Me.lblMaxRecords, "lblMaxRecords")
        '
        'MaxRecordsToolStripTextBox
        '
        Me.MaxRecordsToolStripTextBox.AutoToolTip = True
        Me.MaxRecordsToolStripTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.MaxRecordsToolStripTextBox.Name = "MaxRecordsToolStripTextBox"
        resources.ApplyResources(Me.MaxRecordsToolStripTextBox, "MaxRecordsToolStripTextBox")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.HelpToolStripButton, "HelpToolStripButton")
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        '
        'panelSearch
        '
        Me.panelSearch.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.panelSearch.Controls.Add(Me.panelSearchControls)
        resources.ApplyResources(Me.panelSearch, "panelSearch")
        Me.panelSearch.Name = "panelSearch"
        '
        'panelSearchControls
        '
        Me.panelSearchControls.Controls.Add(Me.toolBarMove)
        Me.panelSearchControls.Controls.Add(Me.ToolStrip1)
        resources.ApplyResources(Me.panelSearchControls, "panelSearchControls")
        Me.panelSearchControls.Name = "panelSearchControls"
        '
        'toolBarMove
        '
        resources.ApplyResources(Me.toolBarMove, "toolBarMove")
        Me.toolBarMove.CanOverflow = False
        Me.toolBarMove.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolBarMove.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnFirst, Me.sepFirst, Me.btnPrevious, Me.sepNext, Me.btnNext, Me.sepLast, Me.btnLast})
        Me.toolBarMove.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.toolBarMove.Name = "toolBarMove"
        '
        'btnFirst
        '
        resources.ApplyResources(Me.btnFirst, "btnFirst")
        Me.btnFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFirst.Margin = New System.Windows.Forms.Padding(4, 1, 0, 2)
        Me.btnFirst.Name = "btnFirst"
        '
        'sepFirst
        '
        resources.ApplyResources(Me.sepFirst, "sepFirst")
        Me.sepFirst.Name = "sepFirst"
        '
        'btnPrevious
        '
        resources.ApplyResources(Me.btnPrevious, "btnPrevious")
        Me.btnPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrevious.Name = "btnPrevious"
        '
        'sepNext
        '
        Me.sepNext.Name = "sepNext"
        resources.ApplyResources(Me.sepNext, "sepNext")
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNext.Name = "btnNext"
        '
        'sepLast
        '
        Me.sepLast.Name = "sepLast"
        resources.ApplyResources(Me.sepLast, "sepLast")
        '
        'btnLast
        '
        resources.ApplyResources(Me.btnLast, "btnLast")
        Me.btnLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnLast.Name = "btnLast"
        '
        'panelGrid
        '
        Me.panelGrid.Controls.Add(Me.dgView)
        resources.ApplyResources(Me.panelGrid, "panelGrid")
        Me.panelGrid.Name = "panelGrid"
        '
        'dgView
        '
        Me.dgView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgView, "dgView")
        Me.dgView.Name = "dgView"
        '
        'BrowseForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panelGrid)
        Me.Controls.Add(Me.panelSearch)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "BrowseForm"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelSearch.ResumeLayout(False)
        Me.panelSearchControls.ResumeLayout(False)
        Me.panelSearchControls.PerformLayout()
        Me.toolBarMove.ResumeLayout(False)
        Me.toolBarMove.PerformLayout()
        Me.panelGrid.ResumeLayout(False)
        CType(Me.dgView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblRecordStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblCriteria As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtCriteria As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblMaxRecords As System.Windows.Forms.ToolStripLabel
    Friend WithEvents MaxRecordsToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblSortOrder As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbSortOrder As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblTypeSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbTypeSearch As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelSearch As System.Windows.Forms.Panel
    Friend WithEvents lblFilter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbFilter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents panelSearchControls As System.Windows.Forms.Panel
    Friend WithEvents panelGrid As System.Windows.Forms.Panel
    Friend WithEvents dgView As System.Windows.Forms.DataGridView
    Friend WithEvents toolBarMove As System.Windows.Forms.ToolStrip
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepFirst As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepNext As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepLast As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
End Class
