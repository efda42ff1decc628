' Edits the fuel cost and quantity on hand of the current row of a tank table, in one of two
' modes. The TankCodeTable property replaces the default table instance and should be set before
' the form is shown, because Load reads that table's CurrentRow through SetNewValues. In purchase
' mode the entered quantity is added to the stock and the cost becomes a quantity-weighted
' average; in adjust mode the entered values replace the stored ones. UpdateTank writes the result
' into the row and calls SaveRecord.
Imports FuelConnection
Imports FuelStrings

Public Class UpdateFuelTank
    Private clsConn As ConnectionClass
    Private clsButtonLabels As New ButtonLabels
    Private clsGroupLabels As New GroupLabels
    Private clsFormLabels As New FormLabels
    Private clsFormNames As New FormNames
    Private clsMessageText As New MessageText
    Private clsTankCodeTable As New TankCodeTable

    ''' <summary>
    ''' Results computed by UpdateTank just before they are written to the row.
    ''' </summary>
    Private sngNewQuantity As Single = 0
    Private sngNewCost As Single = 0
#Region "Button Related Code"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnUpdateTank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateTank.Click
        ' The row is saved before the form closes, and FormClosed then sets the table reference to
        ' Nothing.
        Call UpdateTank()
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set, so one
    ''' switch runs SetNewValues twice; each run reloads from the row, so the result is the same.
    ''' </summary>
    Private Sub btnAdjustFuel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjustFuel.CheckedChanged
        Call SetNewValues()
    End Sub

    Private Sub btnPurchaesFuel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPurchaesFuel.CheckedChanged
        Call SetNewValues()
    End Sub
#End Region

#Region "Calculation Related Code"
    ''' <summary>
    ''' Validated fires after focus leaves the field, so the new total updates then, not on each
    ''' keystroke.
    ''' </summary>
    Private Sub numNewCost_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numNewCost.Validated
        Call CalculateTotal()
    End Sub

    Private Sub numNewQuantity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles numNewQuantity.Validated
        Call CalculateTotal()
    End Sub
#End Region

#Region "Form Related Code"
    Private Sub UpdateFuelTank_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        clsConn = Nothing
        clsTankCodeTable = Nothing
        clsButtonLabels = Nothing
        clsGroupLabels = Nothing
        clsFormLabels = Nothing
        clsFormNames = Nothing
        clsMessageText = Nothing
    End Sub

    Private Sub UpdateFuelTank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 acts as a shortcut for the update button from any control, because Load turns on
        ' KeyPreview.
        If e.KeyCode = Keys.F5 Then btnUpdateTank.PerformClick()
    End Sub

    Private Sub UpdateFuelTank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Me.Text = clsFormNames.UpdateFuelTank
        lblInstructions.Text = clsMessageText.UpdateFuelTankInstructions
        btnCancel.Text = clsButtonLabels.CancelButton
        btnUpdateTank.Text = clsButtonLabels.UpdateFuelTankButton
        Me.CancelButton = btnCancel
        grpOption.Text = clsGroupLabels.Options
        btnPurchaesFuel.Text = clsButtonLabels.PurchaseFuelButton
        btnAdjustFuel.Text = clsButtonLabels.AdjustFuelButton
        grpNewValues.Text = clsGroupLabels.NewValues
        lblNewQuantity.Text = clsFormLabels.Quantity
        lblNewCost.Text = clsFormLabels.AverageCost
        lblNewTotal.Text = clsFormLabels.TotalCost
        grpCurrentValues.Text = clsGroupLabels.CurrentValues
        lblCurrentQuantity.Text = clsFormLabels.Quantity
        lblCurrentCost.Text = clsFormLabels.AverageCost
        lblCurrentTotal.Text = clsFormLabels.TotalCost

        numCurrentCost.DecimalPlaces = 3
        numCurrentCost.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Money
        numCurrentCost.Enabled = False

        numCurrentQuantity.DecimalPlaces = 2
        numCurrentQuantity.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Decimal
        numCurrentQuantity.Enabled = False

        numCurrentTotal.DecimalPlaces = 2
        numCurrentTotal.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Money
        numCurrentTotal.Enabled = False

        numNewCost.DecimalPlaces = 3
        numNewCost.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Money

        numNewQuantity.DecimalPlaces = 2
        numNewQuantity.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Decimal

        numNewTotal.DecimalPlaces = 2
        numNewTotal.TypeNumber = FuelControls.FuelNumber.TypeNumbers.Money
        numNewTotal.Enabled = False

        ' Purchase mode is the default whenever the form opens.
        btnPurchaesFuel.Checked = True

        numCurrentTotal.ValidText = numCurrentCost.Value * numCurrentQuantity.Value
        Call SetNewValues()

        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Public Property Codes"
    Public WriteOnly Property ConnectionClass() As ConnectionClass
        Set(ByVal value As ConnectionClass)
            clsConn = value
        End Set
    End Property

    Public WriteOnly Property TankCodeTable() As TankCodeTable
        Set(ByVal value As TankCodeTable)
            clsTankCodeTable = value
        End Set
    End Property
#End Region

#Region "Submit Changes to Database"
    Private Sub UpdateTank()
        Dim drvEdit As DataRowView
        drvEdit = clsTankCodeTable.CurrentRow
        ' Example: 100 on hand at 2.000 plus a purchase of 50 at 2.300 gives 150, and the cost is
        ' (50 × 2.300 + 100 × 2.000) / 150 = 2.100.
        If btnPurchaesFuel.Checked = True Then
            sngNewQuantity = numNewQuantity.Value + numCurrentQuantity.Value
            ' Protect against divide by zero exception.
            If sngNewQuantity <> 0 Then
                sngNewCost = (numNewCost.Value * numNewQuantity.Value + numCurrentQuantity.Value * numCurrentCost.Value) / sngNewQuantity
            Else
                ' A total quantity of zero leaves nothing to average over, so the cost is stored
                ' as zero.
                sngNewCost = 0
            End If
        Else
            ' Adjust mode overwrites the stored values with the entered ones, with no averaging.
            sngNewCost = numNewCost.Value
            sngNewQuantity = numNewQuantity.Value
        End If
        ' The change is made through the DataRowView of the current row, and SaveRecord then
        ' persists it.
        drvEdit.Item("FuelCost") = sngNewCost
        drvEdit.Item("QtyOnHand") = sngNewQuantity
        clsTankCodeTable.SaveRecord()
    End Sub
#End Region

#Region "Private Methods"
    Private Sub CalculateTotal()
        ' New total is the entered cost times the entered quantity, e.g. 2.300 × 50 = 115.00.
        numNewTotal.ValidText = numNewCost.Value * numNewQuantity.Value
    End Sub

    Private Sub SetNewValues()
        Dim drvEdit As DataRowView
        drvEdit = clsTankCodeTable.CurrentRow
        ' Both modes reload the read-only current fields from the row, so they always show the
        ' stored values.
        numCurrentCost.ValidText = drvEdit.Item("FuelCost")
        numCurrentQuantity.ValidText = drvEdit.Item("QtyOnHand")

        If btnPurchaesFuel.Checked = True Then
            ' In purchase mode the new fields hold only the amount being bought, so they start at
            ' zero.
            numNewCost.ValidText = 0
            numNewQuantity.ValidText = 0
        Else
            ' In adjust mode the new fields start with the stored values so that only the part
            ' being corrected needs retyping.
            numNewCost.ValidText = drvEdit.Item("FuelCost")
            numNewQuantity.ValidText = drvEdit.Item("QtyOnHand")
        End If
        Call CalculateTotal()

        ' Focus goes to the quantity field after each mode change, ready for input.
        numNewQuantity.Focus()
    End Sub
#End Region

End Class
