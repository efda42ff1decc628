<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainBrowseControl
    Inherits FuelStdBrowseCtrl.StandardBrowseControl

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainBrowseControl))
        Me.panelSearch = New System.Windows.Forms.Panel
        Me.panelSearchToolbar = New System.Windows.Forms.Panel
        Me.toolBarMove = New System.Windows.Forms.ToolStrip
        Me.btnFirst = New System.Windows.Forms.ToolStripButton
        Me.sepFirst = New System.Windows.Forms.ToolStripSeparator
        Me.btnPrevious = New System.Windows.Forms.ToolStripButton
        Me.sepNext = New System.Windows.Forms.ToolStripSeparator
        Me.btnNext = New System.Windows.Forms.ToolStripButton
        Me.sepLast = New System.Windows.Forms.ToolStripSeparator
        Me.btnLast = New System.Windows.Forms.ToolStripButton
        Me.toolBarSearch = New System.Windows.Forms.ToolStrip
        Me.lblCriteria = New System.Windows.Forms.ToolStripLabel
        Me.txtCriteria = New System.Windows.Forms.ToolStripTextBox
        Me.sepCriteria = New System.Windows.Forms.ToolStripSeparator
        Me.lblSortOrder = New System.Windows.Forms.ToolStripLabel
        Me.cmbSortOrder = New System.Windows.Forms.ToolStripComboBox
        Me.sepSortOrder = New System.Windows.Forms.ToolStripSeparator
        Me.lblFilter = New System.Windows.Forms.ToolStripLabel
        Me.cmbFilter = New System.Windows.Forms.ToolStripComboBox
        Me.sepFilter = New System.Windows.Forms.ToolStripSeparator
        Me.lblTypeSearch = New System.Windows.Forms.ToolStripLabel
        Me.cmbTypeSearch = New System.Windows.Forms.ToolStripComboBox
        Me.TypeSearchToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.lblMaxRecords = New System.Windows.Forms.ToolStripLabel
        Me.txtMaxRecords = New System.Windows.Forms.ToolStripTextBox
        Me.sepMaxRecords = New System.Windows.Forms.ToolStripSeparator
        Me.lblMoveRecords = New System.Windows.Forms.ToolStripLabel
        Me.toolBrowse = New System.Windows.Forms.ToolStrip
        Me.btnNew = New System.Windows.Forms.ToolStripButton
        Me.btnEdit = New System.Windows.Forms.ToolStripButton
        Me.btnDelete = New System.Windows.Forms.ToolStripButton
        Me.btnPreview = New System.Windows.Forms.ToolStripButton
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.btnSpecial = New System.Windows.Forms.ToolStripButton
        Me.btnHelp = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblRecordCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.dataView = New System.Windows.Forms.DataGridView
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnSpecialSep = New System.Windows.Forms.ToolStripSeparator
        Me.panelSearch.SuspendLayout()
        Me.panelSearchToolbar.SuspendLayout()
        Me.toolBarMove.SuspendLayout()
        Me.toolBarSearch.SuspendLayout()
        Me.toolBrowse.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dataView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelSearch
        '
        Me.panelSearch.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.panelSearch.Controls.Add(Me.panelSearchToolbar)
        resources.ApplyResources(Me.panelSearch, "panelSearch")
        Me.panelSearch.Name = "panelSearch"
        '
        'panelSearchToolbar
        '
        Me.panelSearchToolbar.Controls.Add(Me.toolBarMove)
        Me.panelSearchToolbar.Controls.Add(Me.toolBarSearch)
        resources.ApplyResources(Me.panelSearchToolbar, "panelSearchToolbar")
        Me.panelSearchToolbar.Name = "panelSearchToolbar"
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
        'toolBarSearch
        '
        Me.toolBarSearch.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolBarSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCriteria, Me.txtCriteria, Me.sepCriteria, Me.lblSortOrder, Me.cmbSortOrder, Me.sepSortOrder, Me.lblFilter, Me.cmbFilter, Me.sepFilter, Me.lblTypeSearch, Me.cmbTypeSearch, Me.TypeSearchToolStripSeparator, Me.lblMaxRecords, Me.txtMaxRecords, Me.sepMaxRecords, Me.lblMoveRecords})
        Me.toolBarSearch.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        resources.ApplyResources(Me.toolBarSearch, "toolBarSearch")
        Me.toolBarSearch.Name = "toolBarSearch"
        Me.toolBarSearch.TabStop = True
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
        'sepCriteria
        '
        Me.sepCriteria.Name = "sepCriteria"
        resources.ApplyResources(Me.sepCriteria, "sepCriteria")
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
        'sepSortOrder
        '
        Me.sepSortOrder.Name = "sepSortOrder"
        resources.ApplyResources(Me.sepSortOrder, "sepSortOrder")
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
        'sepFilter
        '
        Me.sepFilter.Name = "sepFilter"
        resources.ApplyResources(Me.sepFilter, "sepFilter")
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
        'TypeSearchToolStripSeparator
        '
        Me.TypeSearchToolStripSeparator.Name = "TypeSearchToolStripSeparator"
        resources.ApplyResources(Me.TypeSearchToolStripSeparator, "TypeSearchToolStripSeparator")
        '
        'lblMaxRecords
        '
        Me.lblMaxRecords.Name = "lblMaxRecords"
        resources.ApplyResources(Me.lblMaxRecords, "lblMaxRecords")
        '
        'txtMaxRecords
        '
        Me.txtMaxRecords.Name = "txtMaxRecords"
        resources.ApplyResources(Me.txtMaxRecords, "txtMaxRecords")
        '
        'sepMaxRecords
        '
        Me.sepMaxRecords.Name = "sepMaxRecords"
        resources.ApplyResources(Me.sepMaxRecords, "sepMaxRecords")
        '
        'lblMoveRecords
        '
        Me.lblMoveRecords.Name = "lblMoveRecords"
        Me.lblMoveRecords.Padding = New System.Windows.Forms.Padding(0, 15, 0, 0)
        resources.ApplyResources(Me.lblMoveRecords, "lblMoveRecords")
        '
        'toolBrowse
        '
        Me.toolBrowse.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.toolBrowse.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolBrowse.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnNew, Me.btnEdit, Me.btnDelete, Me.btnPreview, Me.btnPrint, Me.btnSpecialSep, Me.btnSpecial, Me.btnHelp})
        resources.ApplyResources(Me.toolBrowse, "toolBrowse")
        Me.toolBrowse.Name = "toolBrowse"
        '
        'btnNew
        '
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.btnNew.Name = "btnNew"
        '
        'btnEdit
        '
        resources.ApplyResources(Me.btnEdit, "btnEdit")
        Me.btnEdit.Name = "btnEdit"
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        '
        'btnPreview
        '
        resources.ApplyResources(Me.btnPreview, "btnPreview")
        Me.btnPreview.Name = "btnPreview"
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        '
        'btnSpecial
        '
        resources.ApplyResources(Me.btnSpecial, "btnSpecial")
        Me.btnSpecial.Name = "btnSpecial"
        '
        'btnHelp
        '
        Me.btnHelp.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRecordCount})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'lblRecordCount
        '
        Me.lblRecordCount.Name = "lblRecordCount"
        resources.ApplyResources(Me.lblRecordCount, "lblRecordCount")
        '
        'dataView
        '
        Me.dataView.AllowUserToAddRows = False
        Me.dataView.AllowUserToDeleteRows = False
        Me.dataView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dataView, "dataView")
        Me.dataView.MultiSelect = False
        Me.dataView.Name = "dataView"
        Me.dataView.ReadOnly = True
        Me.dataView.TabStop = False
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnSpecialSep
        '
        Me.btnSpecialSep.Name = "btnSpecialSep"
        resources.ApplyResources(Me.btnSpecialSep, "btnSpecialSep")
        '
        'MainBrowseControl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dataView)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.toolBrowse)
        Me.Controls.Add(Me.panelSearch)
        Me.Name = "MainBrowseControl"
        Me.panelSearch.ResumeLayout(False)
        Me.panelSearchToolbar.ResumeLayout(False)
        Me.panelSearchToolbar.PerformLayout()
        Me.toolBarMove.ResumeLayout(False)
        Me.toolBarMove.PerformLayout()
        Me.toolBarSearch.ResumeLayout(False)
        Me.toolBarSearch.PerformLayout()
        Me.toolBrowse.ResumeLayout(False)
        Me.toolBrowse.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dataView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelSearch As System.Windows.Forms.Panel
    Friend WithEvents panelSearchToolbar As System.Windows.Forms.Panel
    Friend WithEvents toolBarSearch As System.Windows.Forms.ToolStrip
    Friend WithEvents lblCriteria As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtCriteria As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents sepCriteria As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblSortOrder As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbSortOrder As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents sepSortOrder As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblFilter As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbFilter As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents sepFilter As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblTypeSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbTypeSearch As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TypeSearchToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblMaxRecords As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtMaxRecords As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents sepMaxRecords As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblMoveRecords As System.Windows.Forms.ToolStripLabel
    Friend WithEvents toolBrowse As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSpecial As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblRecordCount As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents dataView As System.Windows.Forms.DataGridView
    Friend WithEvents toolBarMove As System.Windows.Forms.ToolStrip
    Friend WithEvents btnFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepFirst As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepNext As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents sepLast As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSpecialSep As System.Windows.Forms.ToolStripSeparator

End Class
