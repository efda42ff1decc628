' Collects the code range and the active-only filter for the type fluid code list. Each control
' change is written straight into a TypeFluidCodeReportClass instance, which later builds the
' query. InitializeForm creates that instance and primes the controls. Load sets the window and
' label captions.
Imports FuelStdReport
Imports FuelConnection
Imports FuelStrings

Public Class TypeFluidCodeReport

    Private Sub listFirstCode_SelectedCodeChanged() Handles listFirstCode.SelectedCodeChanged
        rptClass.FirstCode = listFirstCode.Text
    End Sub

    Private Sub listLastCode_SelectedCodeChanged() Handles listLastCode.SelectedCodeChanged
        rptClass.LastCode = listLastCode.Text
    End Sub

    Private Sub chkActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkActive.CheckedChanged
        rptClass.ActiveOnly = chkActive.Checked
    End Sub

    ''' <summary>
    ''' rptClass is created and given the connection before the controls are primed. Any change
    ''' events raised by MoveFirst, MoveLast or setting Checked therefore find a target instead of
    ''' Nothing.
    ''' </summary>
    Private Sub TypeFluidCodeReport_InitializeForm() Handles MyBase.InitializeForm

        rptClass = New TypeFluidCodeReportClass
        rptClass.ConnectionClass = MyBase.ConnectionClass

        ' Both lists read the same code table. The first list starts at its first entry and the
        ' last list at its final entry, so the default range spans the whole list.
        listFirstCode.InitializeListBox(ConnectionClass, "Type Fluid Code Table", "")
        listFirstCode.MoveFirst()

        listLastCode.InitializeListBox(ConnectionClass, "Type Fluid Code Table", "")
        listLastCode.MoveLast()

        ' Setting Checked raises CheckedChanged only when the value changes, which is what copies
        ' True into ActiveOnly.
        chkActive.Checked = True
    End Sub

    Private Sub TypeFluidCodeReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = clsFormNames.TypeFluidList
        lblFirstCode.Text = clsReportFormLabels.FirstCode
        lblLastCode.Text = clsReportFormLabels.LastCode
        lblActiveOnly.Text = clsReportFormLabels.ActiveOnly
    End Sub

End Class
